''' <summary>
''' Tallies how many times each solving technique was used and turns the tallies into a text report
''' with a star rating. Callers bump one counter per step with setPoint. getMsgDifficulty weights
''' the counts into a single point total and maps it to a rank. It then raises the rank to a floor
''' set by the hardest technique group used and appends the matching star line.
''' </summary>
Public Class Difficulty
    ''' <summary>
    ''' One counter per SOLV_ORDER value, indexed by the enum's integer value; the last slot,
    ''' ABLE_END, is read back as the KATEI count.
    ''' </summary>
    Private solvCnt As New List(Of Integer)

    Sub New()
        ' The loop runs through ABLE_END inclusive, so the list holds 32 zeroed counters, one for
        ' each enum member.
        For i = 0 To SOLV_ORDER.ABLE_END
            solvCnt.Add(0)
        Next
    End Sub

    ''' <summary>
    ''' The integer values double as indices into solvCnt, so they must stay contiguous from 0 with
    ''' ABLE_END last, or the constructor will size the list wrongly.
    ''' </summary>
    Public Enum SOLV_ORDER As Integer
        ABLE_SCOPE = 0
        NUM_FULLHOUSE = 1
        NUM_BLOCKEN2 = 2
        NUM_BLOCKEN3 = 3
        NUM_BLOCKEN4 = 4
        NUM_BLOCKEN5 = 5
        NUM_BLOCKEN6 = 6
        NUM_BLOCKEN7 = 7
        NUM_BLOCKEN8 = 8
        NUM_BLOCKEN9 = 9
        NUM_LETME2 = 10
        NUM_LETME3 = 11
        NUM_LETME4 = 12
        NUM_LETME5 = 13
        NUM_LETME6 = 14
        NUM_LETME7 = 15
        NUM_LETME8 = 16
        NUM_MASUMI = 17
        ABLE_CANDIDATES_2B = 18
        ABLE_CANDIDATES_2L = 19
        ABLE_CANDIDATES_3B = 20
        ABLE_CANDIDATES_3L = 21
        ABLE_SUBSET_2N = 22
        ABLE_SUBSET_2H = 23
        ABLE_SUBSET_3N = 24
        ABLE_SUBSET_3H = 25
        ABLE_SUBSET_4N = 26
        ABLE_SUBSET_4H = 27
        ABLE_FISH_2 = 28
        ABLE_FISH_3 = 29
        ABLE_FISH_4 = 30
        ABLE_END = 31
    End Enum

    ''' <summary>
    ''' Takes a plain Integer, so an index outside 0 to 31 throws from the List indexer rather than
    ''' being ignored.
    ''' </summary>
    Public Sub setPoint(ByVal pSolvOrder As Integer)
        solvCnt(pSolvOrder) += 1
    End Sub


    Public Function getMsgDifficulty() As String

        '採点システム
        Dim pNumBlocken9 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN9)
        Dim pNumBlocken8 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN8)
        Dim pNumBlocken7 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN7)
        Dim pNumBlocken6 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN6)
        Dim pNumBlocken5 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN5)
        Dim pNumBlocken4 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN4)
        Dim pNumBlocken3 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN3)
        Dim pNumBlocken2 As Integer = solvCnt(SOLV_ORDER.NUM_BLOCKEN2)
        Dim pNumFullhouse As Integer = solvCnt(SOLV_ORDER.NUM_FULLHOUSE)

        ' Weights rise faster than the suffix: e.g. three BLOCKEN2 steps and one BLOCKEN5 step
        ' give 3*1 + 1*4 = 7 points. FULLHOUSE counts are shown in the report but add no points.
        Dim sumPointNumBlock As Integer = pNumBlocken2 * 1 + pNumBlocken3 * 2 + pNumBlocken4 * 3 + pNumBlocken5 * 4 + pNumBlocken6 * 6 + pNumBlocken7 * 9 + pNumBlocken8 * 13 + pNumBlocken9 * 18 'Blockenポイント

        Dim pNumLetMe8 As Integer = solvCnt(SOLV_ORDER.NUM_LETME8)
        Dim pNumLetMe7 As Integer = solvCnt(SOLV_ORDER.NUM_LETME7)
        Dim pNumLetMe6 As Integer = solvCnt(SOLV_ORDER.NUM_LETME6)
        Dim pNumLetMe5 As Integer = solvCnt(SOLV_ORDER.NUM_LETME5)
        Dim pNumLetMe4 As Integer = solvCnt(SOLV_ORDER.NUM_LETME4)
        Dim pNumLetMe3 As Integer = solvCnt(SOLV_ORDER.NUM_LETME3)
        Dim pNumLetMe2 As Integer = solvCnt(SOLV_ORDER.NUM_LETME2)

        ' SOLV_ORDER has no LETME9 member, so this count is fixed at 0; it still appears in the
        ' detailed listing and in the weighted sum, where it contributes nothing.
        Dim pNumLetMe9 As Integer = 0

        ' LETME2 and LETME3 are kept out of the 4-and-up sum because the rank correction checks
        ' them separately, with lower floors than the other LETME counts.
        Dim PointNumlet As Integer = pNumLetMe2 * 10 + pNumLetMe3 * 30 'Letme2,3ポイント
        Dim sumPointNumLet As Integer = pNumLetMe4 * 45 + pNumLetMe5 * 50 + pNumLetMe6 * 55 + pNumLetMe7 * 60 + pNumLetMe8 * 65 + pNumLetMe9 * 70 'Letmeポイント


        Dim pNumMasumi As Integer = solvCnt(SOLV_ORDER.NUM_MASUMI)

        Dim PointMasumi As Integer = pNumMasumi * 62 'Masumiポイント


        Dim pNumIZURE2B As Integer = solvCnt(SOLV_ORDER.ABLE_CANDIDATES_2B)
        Dim pNumIZURE2L As Integer = solvCnt(SOLV_ORDER.ABLE_CANDIDATES_2L)
        Dim pNumIZURE3B As Integer = solvCnt(SOLV_ORDER.ABLE_CANDIDATES_3B)
        Dim pNumIZURE3L As Integer = solvCnt(SOLV_ORDER.ABLE_CANDIDATES_3L)

        ' B and L variants weigh the same; only the size, 2 or 3, doubles the points.
        Dim sumPointIzure As Integer = pNumIZURE2B * 100 + pNumIZURE2L * 100 + pNumIZURE3B * 200 + pNumIZURE3L * 200 'Izureポイント


        Dim pNumYOYAKU2N As Integer = solvCnt(SOLV_ORDER.ABLE_SUBSET_2N)
        Dim pNumYOYAKU2H As Integer = solvCnt(SOLV_ORDER.ABLE_SUBSET_2H)
        Dim pNumYOYAKU3N As Integer = solvCnt(SOLV_ORDER.ABLE_SUBSET_3N)
        Dim pNumYOYAKU3H As Integer = solvCnt(SOLV_ORDER.ABLE_SUBSET_3H)
        Dim pNumYOYAKU4N As Integer = solvCnt(SOLV_ORDER.ABLE_SUBSET_4N)
        Dim pNumYOYAKU4H As Integer = solvCnt(SOLV_ORDER.ABLE_SUBSET_4H)

        Dim sumPointYoyaku As Integer = pNumYOYAKU2N * 750 + pNumYOYAKU2H * 750 + pNumYOYAKU3N * 1000 + pNumYOYAKU3H * 1000 + pNumYOYAKU4N * 1250 + pNumYOYAKU4H * 1250 'Yoyakuポイント


        Dim pNumIGETA2 As Integer = solvCnt(SOLV_ORDER.ABLE_FISH_2)
        Dim pNumIGETA3 As Integer = solvCnt(SOLV_ORDER.ABLE_FISH_3)
        Dim pNumIGETA4 As Integer = solvCnt(SOLV_ORDER.ABLE_FISH_4)

        ' One FISH_2 alone gives 2500 points, which maps to rank 90 in the table, and the
        ' correction then lifts it to 95.
        Dim sumPointIgeta As Integer = pNumIGETA2 * 2500 + pNumIGETA3 * 4500 + pNumIGETA4 * 7000 'Igetaポイント


        ' One KATEI use gives 20000 points, which alone maps to rank 105; the correction forces
        ' any KATEI use to 120.
        Dim pNumKATEI As Integer = solvCnt(SOLV_ORDER.ABLE_END)

        Dim pointKatei As Integer = pNumKATEI * 20000 'Kateiポイント


        ' Worked case: 3 BLOCKEN2, 2 LETME2 and 1 MASUMI give 3 + 20 + 62 = 85 points, rank 10
        ' from the table, then the MASUMI branch of the correction lifts it to 60.
        Dim sumPoint As Integer = sumPointNumBlock + PointNumlet + sumPointNumLet + PointMasumi + sumPointIzure + sumPointYoyaku + sumPointIgeta + pointKatei '合計ポイント

        Dim msg As String = ""

        ' The detail flag is read from the mnuLogDtl menu item on frmMain. When it is checked,
        ' each technique variant gets its own line; otherwise each family is summed into one line.
        If frmMain.mnuLogDtl.Checked = True Then
            msg = msg & My.Resources.MSG_DIFF_FULLHOUSE & "　" & "x " & pNumFullhouse & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "2　" & "x " & pNumBlocken2 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "3　" & "x " & pNumBlocken3 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "4　" & "x " & pNumBlocken4 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "5　" & "x " & pNumBlocken5 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "6　" & "x " & pNumBlocken6 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "7　" & "x " & pNumBlocken7 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "8　" & "x " & pNumBlocken8 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "9　" & "x " & pNumBlocken9 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "2　" & "x " & pNumLetMe2 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "3　" & "x " & pNumLetMe3 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "4　" & "x " & pNumLetMe4 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "5　" & "x " & pNumLetMe5 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "6　" & "x " & pNumLetMe6 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "7　" & "x " & pNumLetMe7 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "8　" & "x " & pNumLetMe8 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "9　" & "x " & pNumLetMe9 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_MASUMI & "　" & "x " & pNumMasumi & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IZURE & "2B　" & "x " & pNumIZURE2B & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IZURE & "2L　" & "x " & pNumIZURE2L & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IZURE & "3B　" & "x " & pNumIZURE3B & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IZURE & "3L　" & "x " & pNumIZURE3L & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_YOYAKU & "2N　" & "x " & pNumYOYAKU2N & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_YOYAKU & "2H　" & "x " & pNumYOYAKU2H & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_YOYAKU & "3N　" & "x " & pNumYOYAKU3N & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_YOYAKU & "3H　" & "x " & pNumYOYAKU3H & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_YOYAKU & "4N　" & "x " & pNumYOYAKU4N & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_YOYAKU & "4H　" & "x " & pNumYOYAKU4H & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IGETA & "2　" & "x " & pNumIGETA2 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IGETA & "3　" & "x " & pNumIGETA3 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IGETA & "4　" & "x " & pNumIGETA4 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_KATEI & "　" & "x " & pNumKATEI & vbCrLf
        Else
            ' In VB, + binds tighter than &, so the counts are added before being appended to the
            ' text.
            msg = msg & My.Resources.MSG_DIFF_BLOCKEN & "　" & "x " & pNumBlocken2 + pNumBlocken3 + pNumBlocken4 + pNumBlocken5 + pNumBlocken6 + pNumBlocken7 + pNumBlocken8 + pNumBlocken9 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_LETME & "　" & "x " & pNumLetMe2 + pNumLetMe3 + pNumLetMe4 + pNumLetMe5 + pNumLetMe6 + pNumLetMe7 + pNumLetMe8 + pNumLetMe9 & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_MASUMI & "　" & "x " & pNumMasumi & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IZURE & "　" & "x " & pNumIZURE2B + pNumIZURE2L + pNumIZURE3B + pNumIZURE3L & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_YOYAKU & "　" & "x " & pNumYOYAKU2N + pNumYOYAKU2H + pNumYOYAKU3N + pNumYOYAKU3H + pNumYOYAKU4N + pNumYOYAKU4H & vbCrLf
            msg = msg & My.Resources.MSG_DIFF_IGETA & "　" & "x " & pNumIGETA2 + pNumIGETA3 + pNumIGETA4 & vbCrLf
            ' In the summary form the KATEI line appears only when it was used, while the detailed
            ' form always lists it, even at zero.
            If pNumKATEI > 0 Then msg = msg & My.Resources.MSG_DIFF_KATEI & "　x " & pNumKATEI & vbCrLf

        End If

        msg = msg & vbCrLf

        '難易度表示
        Dim rank As Integer

        ' Each Case is an exclusive upper bound tested in order, so 135 points gives 20 and 136
        ' gives 30; 20001 or more gives 120.
        Select Case sumPoint                '難易度計算式
            Case Is < 116
                rank = 10
            Case Is < 136
                rank = 20
            Case Is < 201
                rank = 30
            Case Is < 261
                rank = 40
            Case Is < 361
                rank = 50
            Case Is < 601
                rank = 60
            Case Is < 1201
                rank = 70
            Case Is < 2001
                rank = 80
            Case Is < 3501
                rank = 90
            Case Is < 4201
                rank = 95
            Case Is < 5501
                rank = 100
            Case Is < 20001
                rank = 105
            Case Else
                rank = 120
        End Select

        'ランク補正
        If pointKatei > 0 Then
            ' Branches run from the hardest group down and only the first match applies. KATEI
            ' forces 120 outright, and the others use Math.Max, so they can raise the rank but
            ' never lower it.
            rank = 120
        ElseIf sumPointIgeta > 0 Then
            rank = Math.Max(95, rank)
        ElseIf sumPointYoyaku > 0 Then
            rank = Math.Max(70, rank)
        ElseIf sumPointIzure > 0 Then
            rank = Math.Max(70, rank)
        ElseIf PointMasumi > 0 Then
            rank = Math.Max(60, rank)
        ElseIf sumPointNumLet > 0 Then
            rank = Math.Max(50, rank)
        ElseIf pNumLetMe3 > 0 Then
            rank = Math.Max(40, rank)
        ElseIf pNumLetMe2 > 0 Then
            rank = Math.Max(30, rank)
        End If


        ' Each rank the table and the correction can produce has a case here; 95 and 105 are the
        ' plus steps between the tens.
        Select Case rank
            Case Is = 10
                msg = msg & "★☆☆ ☆☆☆ ☆☆☆☆（初級問題）" & vbCrLf
            Case Is = 20
                msg = msg & "★★☆ ☆☆☆ ☆☆☆☆（初級問題）" & vbCrLf
            Case Is = 30
                msg = msg & "★★★ ☆☆☆ ☆☆☆☆（初級問題）" & vbCrLf
            Case Is = 40
                msg = msg & "★★★ ★☆☆ ☆☆☆☆（中級問題）" & vbCrLf
            Case Is = 50
                msg = msg & "★★★ ★★☆ ☆☆☆☆（中級問題）" & vbCrLf
            Case Is = 60
                msg = msg & "★★★ ★★★ ☆☆☆☆（中級問題）" & vbCrLf
            Case Is = 70
                msg = msg & "★★★ ★★★ ★☆☆☆（上級問題）" & vbCrLf
            Case Is = 80
                msg = msg & "★★★ ★★★ ★★☆☆（上級問題）" & vbCrLf
            Case Is = 90
                msg = msg & "★★★ ★★★ ★★★☆（上級問題）" & vbCrLf
            Case Is = 95
                msg = msg & "★★★ ★★★ ★★★☆＋（上級問題）" & vbCrLf
            Case Is = 100
                msg = msg & "★★★ ★★★ ★★★★（超上級問題）" & vbCrLf
            Case Is = 105
                msg = msg & "★★★ ★★★ ★★★★＋（超上級問題）" & vbCrLf
            Case Is = 120
                msg = msg & "★★★ ★★★ ★★★★＋＋（非常識難易度問題）" & vbCrLf
        End Select


        ' The result is the technique listing, a blank line, then one star line.
        getMsgDifficulty = msg

    End Function

End Class
