' Draws a sheet of arithmetic problems in a grid whose size, operand settings and operation come
' from controls on F1, and sends it to the printer or to F1's preview control. setprint, iprint
' and ipreview each build a new PrintDocument wired to pd_PrintPage, which sets millimetre units
' and a scale factor and calls page_print. page_print gets operand arrays from a mondai object,
' draws one graph per cell and collects answers for an optional answer line. The flgP field
' chooses whether a page uses the freshly generated pairs or those saved by the last preview, so
' iprint reproduces the previewed problems only after ipreview has run.
Option Explicit On 
Option Strict Off
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class Pprint

    ''' <summary>
    ''' False during a preview, so page_print stores new pairs; True makes page_print reuse the
    ''' stored pairs.
    ''' </summary>
    Dim flgP As Boolean
    ''' <summary>
    ''' Operand pairs kept from the last preview, indexed by cell number from 0 in row-major order.
    ''' </summary>
    Dim pqx() As Integer, pqy() As Integer
    ''' <summary>
    ''' Prints only when the dialog returns OK; flgP is left as last set, so the operand source
    ''' follows whichever of iprint or ipreview ran before.
    ''' </summary>
    Sub setprint()
        Dim pd As New PrintDocument()
        'イベントハンドラを追加
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        'PrintDialog1のDocumentプロパティに設定
        F1.PrintDialog1.Document = pd

        '印刷ダイアログを表示する
        Dim dr As DialogResult = F1.PrintDialog1.ShowDialog()

        '［印刷］ボタン以外が押された時は、ここで処理終了
        If (dr <> DialogResult.OK) Then
            Exit Sub
        End If
        pd.Print()
    End Sub

    Sub iprint()
        Dim pd As New PrintDocument()
        'イベントハンドラを追加
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        ' Set before Print so the page reuses the previewed pairs; the random number and date in
        ' the title are still drawn anew.
        flgP = True
        pd.Print()
    End Sub

    Sub ipreview()
        Dim pd As New PrintDocument()
        'イベントハンドラを追加
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        flgP = False
        ' Invalidating makes the control render again, which raises PrintPage and stores a fresh
        ' set of pairs.
        F1.PrintPreviewControl1.Document = pd
        F1.PrintPreviewControl1.InvalidatePreview()
    End Sub

    'PrintPageイベントハンドラ
    Sub pd_PrintPage(ByVal sender As Object, _
            ByVal e As PrintPageEventArgs)

        e.Graphics.Clear(Color.White)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.Graphics.PageScale = 1
        ' Layout units times 0.18 give millimetres, e.g. x = 800 becomes 144 mm.
        Dim bairitu As Single = 0.18

        page_print(e.Graphics, bairitu)
    End Sub

    Sub page_print(ByVal eg As Object, ByVal bai As Single)

        Dim semx As Single
        Dim semy As Single
        Dim tox As Integer
        Dim toy As Integer
        Dim kotae As String
        Dim outsU As String
        Dim outsD As String
        Dim gyosu As Integer
        Dim retusu As Integer

        retusu = Val(F1.TextBox1.Text)
        gyosu = Val(F1.TextBox2.Text)
        ' 1100 layout units are shared across columns and 1500 across rows, e.g. 4 columns give a
        ' 275-unit (49.5 mm) pitch.
        semx = 550 / retusu * 2
        semy = 500 / gyosu * 3
        Dim Hed As New Font("ＭＳ ゴシック", 80 * bai)
        Dim Hed2 As New Font("ＭＳ ゴシック", 40 * bai)

        Dim Newgraph() As graph
        ReDim Newgraph(gyosu * retusu)

        Dim daimei As String
        Try
            daimei = IO.Path.GetFileName(F1.ComboBox1.Text)
            ' Drops the last four characters, such as a dot and a three-letter extension; shorter
            ' names throw and leave the title empty.
            daimei = Microsoft.VisualBasic.Left(daimei, Microsoft.VisualBasic.Len(daimei) - 4)
        Catch ex As Exception
            daimei = ""
        End Try

        Dim pAx() As Integer, pAy() As Integer
        Try
            eg.DrawString(daimei & "(#" & Str(Int(Rnd() * 100)).Trim & ") " & Today, Hed, Brushes.Black, 70 * bai, 30 * bai)
            eg.DrawString(F1.TextBox4.Text, Hed2, Brushes.Black, 800 * bai, 30 * bai)

            Dim mondai1 As New mondai(Val(F1.ComboBox3.Text), Val(F1.ComboBox4.Text), gyosu * retusu)

            mondai1.Qxy(pAx, pAy)

            If flgP Then
            Else
                pqx = pAx
                pqy = pAy
            End If
            outsU = ""
            outsD = ""
            For toy = 0 To gyosu - 1
                For tox = 0 To retusu - 1
                    ' Cells are numbered row by row, e.g. with 4 columns, row 1, column 2 is index
                    ' 6 and shows as problem 7.
                    Newgraph(toy * retusu + tox) = New graph(1, 10)
                    Newgraph(toy * retusu + tox).bai = bai
                    Newgraph(toy * retusu + tox).x = (tox * semx + 30) * bai
                    Newgraph(toy * retusu + tox).y = (toy * semy - 20) * bai
                    Newgraph(toy * retusu + tox).num = toy * retusu + tox + 1
                    If flgP Then
                        Newgraph(toy * retusu + tox).mmx = pqx(toy * retusu + tox)
                        Newgraph(toy * retusu + tox).mmy = pqy(toy * retusu + tox)
                    Else
                        Newgraph(toy * retusu + tox).mmx = pAx(toy * retusu + tox)
                        Newgraph(toy * retusu + tox).mmy = pAy(toy * retusu + tox)
                    End If
                    Newgraph(toy * retusu + tox).disp(eg)
                    Select Case F1.ComboBox2.Text '+  -  *  /
                        Case "足し算"
                            kotae = Str(Newgraph(toy * retusu + tox).mmx + Newgraph(toy * retusu + tox).mmy)
                        Case "引き算"
                            kotae = Str(Newgraph(toy * retusu + tox).mmx - Newgraph(toy * retusu + tox).mmy)
                        Case "掛け算"
                            kotae = Str(Newgraph(toy * retusu + tox).mmx * Newgraph(toy * retusu + tox).mmy)
                        Case "割り算"
                            kotae = Str(Newgraph(toy * retusu + tox).mmx / Newgraph(toy * retusu + tox).mmy)
                    End Select

                    ' Rows past the middle go to the lower answer line, e.g. with 5 rows, 5/2 =
                    ' 2.5, so rows 3 and 4 go down and rows 0 to 2 go up.
                    If toy > gyosu / 2 Then
                        outsD = outsD & " (" & Str(toy * retusu + tox + 1).Trim & ")" & kotae.Trim
                    Else
                        outsU = outsU & " (" & Str(toy * retusu + tox + 1).Trim & ")" & kotae.Trim
                    End If
                Next
            Next
            If F1.CheckBox2.Checked Then
                Dim Hed3 As New Font("ＭＳ ゴシック", 60 * bai)
                eg.DrawString("こたえ：" & outsU, Hed3, Brushes.Black, 30 * bai, 1550 * bai)
                eg.DrawString("        " & outsD, Hed3, Brushes.Black, 30 * bai, 1580 * bai)
                Hed3.Dispose()
            End If
        Catch ex As Exception
            ' Any failure stops drawing the rest of the page; the fonts are still disposed below.
            MsgBox("gprint " & ex.Message)
        End Try
        Hed.Dispose()
        Hed2.Dispose()
    End Sub

End Class
