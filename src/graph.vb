''' <summary>
''' Draws one numbered arithmetic problem onto a graphics surface at (x, y), taking the operation,
''' font size and operand widths from controls on F1. The caller sets x, y, bai, num, mmx and mmy
''' before calling disp. When F1.CheckBox1 is unchecked the problem is written as a single
''' horizontal equation. Otherwise it uses a stacked column layout, or a long-division bracket for
''' division.
''' </summary>
Public Class graph

    Private tate_masu, yoko_masu As Integer
    Public mmx As Integer
    Public mmy As Integer
    Private tate_haba, yoko_haba As Single
    Public x, y, bai As Single
    Public kurai10, kurai1, kurai1b As Integer
    Public num As Integer

    ''' <summary>
    ''' The first argument is stored as yoko_masu and the second as tate_masu, so callers pass the
    ''' horizontal count first.
    ''' </summary>
    Public Sub New(ByVal yokom As Integer, ByVal tatem As Integer)
        tate_masu = tatem
        yoko_masu = yokom

    End Sub

    ''' <summary>
    ''' g is late-bound and only needs DrawString and DrawLine. A new font and pen are built on each
    ''' call and disposed at the end.
    ''' </summary>
    Public Sub disp(ByVal g)

        Dim k As Single
        Dim kigou As String
        Dim font As New Font("ＭＳ ゴシック", Val(F1.TextBox3.Text))
        Dim hosyo As Single
        Dim jshita As Integer
        Dim gline As New Pen(Color.Black)
        gline.Width = bai
        ' Every spacing scales with bai, so bai = 2 gives 60 for k and both cell sizes.
        k = 30 * bai
        tate_haba = 30 * bai
        yoko_haba = 30 * bai
        Dim x2 As Single = x + k
        Dim y2 As Single = y + tate_haba * 5

        ' The row step is the font size relative to 25, times two cell heights. With font 25 and
        ' bai 1 it is 25 / 25 * 30 * 2 = 60.
        hosyo = Val(F1.TextBox3.Text) / 25 * tate_haba * 2

        If F1.CheckBox1.Checked = False Then
            ' An unmatched operation leaves kigou as Nothing, which concatenates as empty text.
            Select Case F1.ComboBox2.Text
                Case "足し算"
                    kigou = "＋"
                Case "引き算"
                    kigou = "－"
                Case "掛け算"
                    kigou = "×"
                Case "割り算"
                    kigou = "÷"
            End Select

            ' Padding with spaces and then taking Right right-aligns each operand to the chosen
            ' width. For mmx = 7 and width 3, the result is "  7". Right(Str(num), 2) keeps only
            ' the last two characters, so 123 shows as "23".
            g.DrawString("(" & Right(Str(num), 2) & ")  " & Right("        " & Str(mmx), Val(F1.ComboBox3.Text)) & kigou & Right("        " & Str(mmy), Val(F1.ComboBox4.Text)) & "＝", font, Brushes.Black, x2, y2)

        ElseIf F1.CheckBox1.Checked Then
            Select Case F1.ComboBox2.Text
                Case "足し算"

                    g.DrawString("(" & Str(num).Trim & ") ", font, Brushes.Black, x2, y2)
                    ' Both operands are right-aligned in four characters at 3 row steps, with the
                    ' second one row lower. The operator sits at 2 steps, and the rule under them
                    ' spans 2 to 5 steps.
                    g.DrawString(Right("        " & Str(mmx), 4), font, Brushes.Black, x2 + hosyo * 3, y2)
                    g.DrawString(Right("        " & Str(mmy), 4), font, Brushes.Black, x2 + hosyo * 3, y2 + hosyo)
                    g.DrawString("＋", font, Brushes.Black, x2 + hosyo * 2, y2 + hosyo)
                    g.DrawLine(gline, x2 + hosyo * 2, y2 + hosyo * 2, x2 + hosyo * 5, y2 + hosyo * 2)
                Case "引き算"
                    g.DrawString("(" & Str(num).Trim & ") ", font, Brushes.Black, x2, y2)
                    g.DrawString(Right("        " & Str(mmx), 4), font, Brushes.Black, x2 + hosyo * 3, y2)
                    g.DrawString(Right("        " & Str(mmy), 4), font, Brushes.Black, x2 + hosyo * 3, y2 + hosyo)
                    g.DrawString("－", font, Brushes.Black, x2 + hosyo * 2, y2 + hosyo)
                    g.DrawLine(gline, x2 + hosyo * 2, y2 + hosyo * 2, x2 + hosyo * 5, y2 + hosyo * 2)
                Case "掛け算"
                    g.DrawString("(" & Str(num).Trim & ") ", font, Brushes.Black, x2, y2)
                    g.DrawString(Right("        " & Str(mmx), 4), font, Brushes.Black, x2 + hosyo * 3, y2)
                    g.DrawString(Right("        " & Str(mmy), 4), font, Brushes.Black, x2 + hosyo * 3, y2 + hosyo)
                    g.DrawString("×", font, Brushes.Black, x2 + hosyo * 2, y2 + hosyo)
                    g.DrawLine(gline, x2 + hosyo * 2, y2 + hosyo * 2, x2 + hosyo * 5, y2 + hosyo * 2)

                Case "割り算"
                    g.DrawString("(" & Str(num).Trim & ") ", font, Brushes.Black, x2, y2)
                    ' The dividend sits inside the bracket and the divisor sits to its left. Int
                    ' truncates both horizontal offsets.
                    g.DrawString(Right("        " & Str(mmx), Val(F1.ComboBox3.Text)), font, Brushes.Black, x2 + Int(hosyo * 3.6), y2)
                    g.DrawString(Right("        " & Str(mmy), 4), font, Brushes.Black, x2 + Int(hosyo * 1.3), y2)
                    g.DrawString("）", font, Brushes.Black, x2 + hosyo * 3, y2 - 7 * bai)
                    ' The bar lengthens by half the dividend width. Width 4 gives jshita 2, so the
                    ' bar spans 3 to 6 row steps.
                    jshita = Int(Val(F1.ComboBox3.Text) * 0.5)
                    g.DrawLine(gline, x2 + hosyo * 3, y2 - 4 * bai, x2 + hosyo * (4 + jshita), y2 - 4 * bai)

            End Select
        End If
        font.Dispose()
        gline.Dispose()

    End Sub

End Class
