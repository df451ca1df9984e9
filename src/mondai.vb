''' <summary>
''' Generates a set of arithmetic problems as pairs of operands, for the operation named in
''' F1.ComboBox2. The constructor fixes the operand digit counts and the number of problems. Qxy
''' fills each pair in one of two ways: from those digit counts when F1.RadioButton1 is checked, or
''' otherwise from per-place low and high bounds read from F1 text boxes through randsuM. Each pair
''' is redrawn until it meets the operation's rule and differs from every earlier pair, with a
''' per-problem retry counter capped at 1000. In per-place mode, the digit counts of the drawn
''' operands are written back to F1.ComboBox3 and ComboBox4.
''' </summary>
Public Class mondai
    Public x, y As Integer
    Dim xketasu, yketasu, mmax As Integer

    Public Sub New(ByVal xketa As Integer, ByVal yketa As Integer, ByVal mondaisu As Integer)
        ' xketasu and yketasu are read only in the RadioButton1 branches, and mmax sets how many
        ' pairs Qxy fills.
        xketasu = xketa : yketasu = yketa : mmax = mondaisu
    End Sub

    'qx(問題数（total)),qy(問題数)
    Sub Qxy(ByRef qx() As Integer, ByRef qy() As Integer)
        Dim A, C, D As Integer
        Dim yv As Integer
        ' Each array has mmax + 1 elements, indices 0 to mmax, but only 0 to mmax - 1 are filled,
        ' so the last element stays 0.
        Dim qxx(mmax), qyy(mmax) As Integer
        ' Text matching no case leaves both arrays all zero, and they are still handed back at the
        ' end.
        Select Case F1.ComboBox2.Text '計算の種類　１：足し算　２：掛け算　３：引き算　４：割り算
            Case "足し算", "掛け算"
                ' A counts redraws for one problem and restarts at 0 for each C; passing 1000
                ' shows the message and leaves the sub before qx and qy are assigned.
                For C = 0 To mmax - 1
                    A = 0
                    Do
                        If A > 1000 Then
                            MsgBox("条件にあう問題作成が不可能です。問題設定をよく確認してください。") : Exit Sub
                        End If
                        If F1.RadioButton1.Checked Then
                            ' randsu excludes its upper bound, so xketasu 2 draws from 11 to 99.
                            qxx(C) = randsu(10 ^ (xketasu - 1) + 1, 10 ^ (xketasu))
                            qyy(C) = randsu(10 ^ (yketasu - 1) + 1, 10 ^ (yketasu))
                        Else
                            ' Each place is drawn separately from its own bounds; for example
                            ' thousands 0, hundreds 3, tens 0 and ones 7 give 307.
                            qxx(C) = randsuM(F1.xl1000.Text, F1.xh1000.Text) * 1000 _
                            + randsuM(F1.xl100.Text, F1.xh100.Text) * 100 + randsuM(F1.xl10.Text, F1.xh10.Text) * 10 _
                            + randsuM(F1.xl.Text, F1.xh.Text)

                            qyy(C) = randsuM(F1.yl1000.Text, F1.yh1000.Text) * 1000 _
                            + randsuM(F1.yl100.Text, F1.yh100.Text) * 100 + randsuM(F1.yl10.Text, F1.yh10.Text) * 10 _
                            + randsuM(F1.yl.Text, F1.yh.Text)
                            ' The digit count comes from the logarithm: 307 gives Log10 of about
                            ' 2.49, Int makes that 2, and adding 1 gives 3.
                            F1.ComboBox3.Text = Int(Math.Log10(qxx(C))) + 1
                            F1.ComboBox4.Text = Int(Math.Log10(qyy(C))) + 1
                        End If
                        If C > 0 Then
                            For D = 0 To C - 1
                                'マイナスは含めないとき
                                If qxx(D) = qxx(C) And qyy(D) = qyy(C) Then
                                    A += 1 : GoTo L0
                                End If
                            Next D
                        End If
                        ' Exit Do is reached only when no earlier pair matches, which moves on to
                        ' the next C.
                        Exit Do
L0:
                    Loop
                Next C
            Case "引き算"
                For C = 0 To mmax - 1
                    A = 0
                    Do
                        If A > 1000 Then
                            MsgBox("条件にあう問題作成が不可能です。問題設定をよく確認してください。") : Exit Sub
                        End If
                        If F1.RadioButton1.Checked Then
                            qxx(C) = randsu(10 ^ (xketasu - 1) + 1, 10 ^ (xketasu))
                            ' With xketasu 3 and yketasu 2, x = 450 exceeds 100, so y is drawn
                            ' from 11 to 99; with both at 2 and x = 57, yv is 57 and y is drawn
                            ' from 11 to 56, which keeps y below x.
                            If qxx(C) > 10 ^ (yketasu) Then '引かれる数の桁数が引く数より一桁以上大きい場合
                                yv = 10 ^ (yketasu)
                            ElseIf qxx(C) > 10 ^ (yketasu - 1) Then
                                yv = qxx(C)
                            Else : MsgBox("引く数の桁数の確認をしてください") : Exit Sub
                            End If
                            qyy(C) = randsu((10 ^ (yketasu - 1) + 1), yv)
                        Else
                            Do
                                ' Each draw counts toward the limit above, so ranges where x never
                                ' exceeds y end in its message.
                                A += 1 : If A > 1000 Then GoTo L1
                                qxx(C) = randsuM(F1.xl1000.Text, F1.xh1000.Text) * 1000 _
                                + randsuM(F1.xl100.Text, F1.xh100.Text) * 100 + randsuM(F1.xl10.Text, F1.xh10.Text) * 10 _
                                + randsuM(F1.xl.Text, F1.xh.Text)

                                qyy(C) = randsuM(F1.yl1000.Text, F1.yh1000.Text) * 1000 _
                                + randsuM(F1.yl100.Text, F1.yh100.Text) * 100 + randsuM(F1.yl10.Text, F1.yh10.Text) * 10 _
                                + randsuM(F1.yl.Text, F1.yh.Text)
                            Loop While qxx(C) <= qyy(C)
                            F1.ComboBox3.Text = Int(Math.Log10(qxx(C))) + 1
                            F1.ComboBox4.Text = Int(Math.Log10(qyy(C))) + 1
                        End If
                        If C > 0 Then
                            For D = 0 To C - 1
                                'マイナスは含めないとき
                                If qxx(D) = qxx(C) And qyy(D) = qyy(C) Then
                                    A += 1 : GoTo L1
                                End If
                            Next D
                        End If
                        Exit Do
L1:
                    Loop
                Next C
            Case "割り算"
                For C = 0 To mmax - 1
                    A = 0
                    Do
                        If A > 1000 Then
                            MsgBox("条件にあう問題作成が不可能です。問題設定をよく確認してください。") : Exit Sub
                        End If
                        If F1.RadioButton1.Checked Then
                            'まず値を決める
L3:
                            ' The divisor is drawn first, and L3 draws it again if it is 0 or 1.
                            qyy(C) = randsu(10 ^ (yketasu - 1) + 1, 10 ^ (yketasu))
                            If qyy(C) = 0 Or qyy(C) = 1 Then GoTo L3
                            '次に値を決める
                            Do
                                ' The dividend is built as a multiple of the divisor so the
                                ' quotient is whole. For example, xketasu 3 and yketasu 2 allow a
                                ' multiplier up to 98, and 12 × 98 = 1176 has four digits, so the
                                ' loop draws again.
                                qxx(C) = randsu(1, 10 ^ (xketasu - yketasu + 1) - 1) * qyy(C)
                            Loop While qxx(C) >= 10 ^ (xketasu)
                        Else
                            '値を決める
                            Do
                                ' A zero divisor jumps to L2, outside this inner loop, so the
                                ' outer Do starts the draw over; otherwise drawing repeats until x
                                ' divides evenly by y, and those repeats do not add to A.
                                qxx(C) = randsuM(F1.xl1000.Text, F1.xh1000.Text) * 1000 _
                                + randsuM(F1.xl100.Text, F1.xh100.Text) * 100 + randsuM(F1.xl10.Text, F1.xh10.Text) * 10 _
                                + randsuM(F1.xl.Text, F1.xh.Text)

                                qyy(C) = randsuM(F1.yl1000.Text, F1.yh1000.Text) * 1000 _
                                + randsuM(F1.yl100.Text, F1.yh100.Text) * 100 + randsuM(F1.yl10.Text, F1.yh10.Text) * 10 _
                                + randsuM(F1.yl.Text, F1.yh.Text)
                                ' A zero divisor is drawn again and counts toward the limit above.
                                If qyy(C) = 0 Then A += 1 : GoTo L2
                            Loop While qxx(C) Mod qyy(C) <> 0
                            F1.ComboBox3.Text = Int(Math.Log10(qxx(C))) + 1
                            F1.ComboBox4.Text = Int(Math.Log10(qyy(C))) + 1
                        End If

                        If C > 0 Then
                            For D = 0 To C - 1
                                'マイナスは含めないとき
                                If qxx(D) = qxx(C) And qyy(D) = qyy(C) Then
                                    A += 1 : GoTo L2
                                End If
                            Next D
                        End If
                        Exit Do
L2:
                    Loop
                Next C
        End Select
        ' Assigning to the ByRef parameters hands the caller the new arrays of mmax + 1 elements;
        ' an earlier Exit Sub leaves the caller's arrays as they were.
        qx = qxx : qy = qyy
    End Sub

    'low以上high未満の整数
    Function randsu(ByVal low As Double, ByVal high As Double) As Integer
        ' Low is included and high excluded: low 11 and high 100 give Int of a value below 89,
        ' plus 11, so 11 to 99. Double parameters take the 10 ^ results directly.
        Return Int(Rnd() * (high - low)) + low
    End Function

    '位ごとの下限lowから上限highまでの整数（空欄は0）
    Function randsuM(ByVal low As String, ByVal high As String) As Integer
        ' Both bounds are included, and Val turns a blank box into 0: low "2" and high "5" give
        ' Int of a value below 4, plus 2, so 2 to 5, and two blanks give 0.
        Return Int(Rnd() * (Val(high) - Val(low) + 1)) + Val(low)
    End Function
End Class
