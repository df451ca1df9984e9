' 問題用紙の各ジョブを、プログラムが読むのと同じ既定のF1インスタンスを通して確かめる
Public Class F1Tests

    ' page_print の描画先: DrawString の文字列と DrawLine の数を記録する
    Public Class Rec
        ''' <summary>
        ''' Texts keeps drawing order, so tests read the title at 0, the name at 1 and the answers
        ''' from the end.
        ''' </summary>
        Public Texts As New List(Of String), Lines As Integer
        Public Sub DrawString(ByVal s As String, ByVal f As Object, ByVal b As Object, ByVal x As Single, ByVal y As Single)
            Texts.Add(s)
        End Sub
        Public Sub DrawLine(ByVal p As Object, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            Lines += 1
        End Sub
    End Class

    ''' <summary>
    ''' AnswerLineWithResults picks sum, difference, product or quotient by index here, so the order
    ''' matters.
    ''' </summary>
    Shared ReadOnly Ops As String() = {"足し算", "引き算", "掛け算", "割り算"}

    ' 2列5行、上の数2桁・下の数1桁の用紙
    Function Sheet(ByVal op As String, Optional ByVal hissan As Boolean = False, Optional ByVal kotae As Boolean = True) As F1
        ' Every test reuses this one form, so Sheet resets each field a check depends on.
        Dim f = My.MyProject.Forms.F1
        f.Show()
        f.ComboBox1.Text = "テスト.txt" : f.ComboBox2.Text = op : f.ComboBox3.Text = "2" : f.ComboBox4.Text = "1"
        ' Two columns by five rows give ten problems, and TextBox4 comes back as the second drawn
        ' text.
        f.TextBox1.Text = "2" : f.TextBox2.Text = "5" : f.TextBox3.Text = "20" : f.TextBox4.Text = "なまえ"
        f.CheckBox1.Checked = hissan : f.CheckBox2.Checked = kotae : f.RadioButton1.Checked = True
        Return f
    End Function

    ' プレビューボタンを押し、プレビューが描くページを記録する
    Function Preview(ByVal f As F1) As Rec
        f.Button1.PerformClick()
        Assert.NotNull(f.PrintPreviewControl1.Document)
        Dim r As New Rec
        ' PrintThroughDialogAndDirectly relies on this call redrawing the problems the click
        ' prepared.
        f.pp.page_print(r, 0.18F)
        Return r
    End Function

    ' 横書きの問題 "( 1)  53＋7＝" から {53, 7}
    Function Problems(ByVal texts As IEnumerable(Of String)) As List(Of Integer())
        ' Answers and stacked hissan layouts lack the numbers joined by an operator and ＝, so only
        ' across problems match.
        Return (From m As Match In Regex.Matches(String.Join(vbLf, texts), "\)\s+(\d+)[＋－×÷]\s*(\d+)＝")
                Select New Integer() {CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)}).ToList()
    End Function

    ' print の後に書かれ、大きさの変わらなくなったPDF（CUPS-PDFはホームのPDF/に書く）の文字
    Function PrintedText(ByVal print As Action) As String
        Dim dir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' start excludes older PDFs, and a size of -1 never equals a real length, so a first
        ' sighting is never read.
        Dim start = Now, size = -1L
        print()
        ' Polls every half second, 60 times, about 30 seconds in all.
        For i = 1 To 60
            Threading.Thread.Sleep(500)
            Dim pdf = If(IO.Directory.Exists(dir), New IO.DirectoryInfo(dir).GetFiles("*.pdf"), {}).FirstOrDefault(Function(x) x.LastWriteTime >= start)
            ' Reads only once two polls in a row see the same length, so a PDF still being written
            ' is not parsed.
            If pdf IsNot Nothing AndAlso pdf.Length = size Then
                ' The "-" argument sends pdftotext's text to standard output.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Return p.StandardOutput.ReadToEnd()
            End If
            size = If(pdf Is Nothing, -1, pdf.Length)
        Next
        Return ""
    End Function

    ' 次に回るメッセージループ（Run やダイアログ）の中で一度だけ act を行う
    Sub Soon(ByVal act As Action)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' Stopping first keeps it one-shot even if act starts a loop that
                               ' keeps pumping.
                               t.Stop()
                               act()
                           End Sub
        t.Start()
    End Sub

    ' act の間に開いたメッセージボックス（F1 以外のフォーム）を閉じ、その数を返す
    Function MessagesDuring(ByVal act As Action) As Integer
        Dim n = 0, t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' ToArray snapshots the forms because closing them changes
                               ' OpenForms.
                               For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not TypeOf x Is F1).ToArray()
                                   m.Close() : n += 1
                               Next
                           End Sub
        t.Start()
        ' Ticks fire only while act pumps messages, as a modal message box does.
        act()
        t.Dispose()
        Return n
    End Function

    ' プログラムの開始 (My.Application.Run) で開いたF1に act を行ってから閉じる
    Sub StartAndClose(ByVal act As Action(Of F1))
        ' Queued before Run, which blocks until the main form closes.
        Soon(Sub()
                 Dim f = Application.OpenForms.OfType(Of F1).Single()
                 act(f)
                 f.Close()
             End Sub)
        My.MyProject.Application.Run(New String() {})
    End Sub

    <Fact>
    Sub StartShowsSettingsSavedAtTheLastExit()
        ' 保存した設定のない最初の開始から（RunTests は毎回空の XDG_DATA_HOME で走る）
        My.Settings.Reload()
        ' Clearing the default instance makes Run build a fresh F1 that loads the settings.
        My.MyProject.Forms.F1 = Nothing
        Dim s = My.Settings, expected As Object() = {s.retu, s.gyo, s.fontsize, s.hissan, s.enzan, s.xketa, s.yketa}
        Dim shown = Function(f As F1) New Object() {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text, f.CheckBox1.Checked, f.ComboBox2.Text, f.ComboBox3.Text, f.ComboBox4.Text}
        Dim first As Object() = Nothing, again As Object() = Nothing
        StartAndClose(Sub(f)
                          first = shown(f)
                          f.TextBox2.Text = "7"
                      End Sub)
        ' Reload drops in-memory values, so the second start sees only what the exit saved.
        My.Settings.Reload()
        StartAndClose(Sub(f) again = shown(f))
        Assert.Equal(expected, first)
        expected(1) = "7"
        Assert.Equal(expected, again)
    End Sub

    <Fact>
    Sub PreviewByDigitCount()
        For Each op In Ops
            Dim r = Preview(Sheet(op))
            ' The title drops .txt from the file name and adds a number and today's date.
            Assert.Matches("^テスト\(#\d+\) " & Regex.Escape(CStr(Today)) & "$", r.Texts(0))
            Assert.Equal("なまえ", r.Texts(1))
            Dim ps = Problems(r.Texts)
            ' The lower number is one digit, so p(0)*10+p(1) is unique per pair; 53 and 7 give
            ' 537, and ten keys mean no repeats.
            Assert.Equal(10, ps.Select(Function(p) p(0) * 10 + p(1)).Distinct().Count())
            For Each p In ps
                Assert.InRange(p(1), 2, 9)
                If op = "割り算" Then Assert.Equal(0, p(0) Mod p(1)) Else Assert.InRange(p(0), 11, 99)
                If op = "引き算" Then Assert.True(p(0) > p(1))
            Next
        Next
    End Sub

    <Fact>
    Sub DigitCountDrawStaysWithinItsDigits()
        Sheet("掛け算")
        Dim qx() As Integer = Nothing, qy() As Integer = Nothing
        Call New mondai(1, 2, 200).Qxy(qx, qy)
        ' Over 200 draws qx must hit both 2 and 9, as previews show for the lower number.
        Assert.Equal({2, 9}, {qx.Take(200).Min(), qx.Take(200).Max()})
        Assert.All(qy.Take(200), Sub(y) Assert.InRange(y, 11, 99))
    End Sub

    <Fact>
    Sub PreviewByRangeOfEachPlace()
        Dim f = Sheet("足し算")
        f.RadioButton2.Checked = True : f.TextBox2.Text = "10"
        Dim boxes = {f.xl1000, f.xh1000, f.xl100, f.xh100, f.xl10, f.xh10, f.xl, f.xh, f.yl1000, f.yh1000, f.yl100, f.yh100, f.yl10, f.yh10, f.yl, f.yh}
        ' Upper number: thousands 1-2, hundreds 3, tens 0-9, ones 5-6; lower number: tens 1-2,
        ' ones 0-9, higher places empty.
        Dim v = {"1", "2", "3", "3", "0", "9", "5", "6", "", "", "", "", "1", "2", "0", "9"}
        For i = 0 To 15 : boxes(i).Text = v(i) : Next
        Dim ps = Problems(Preview(f).Texts)
        Assert.Equal(20, ps.Count)
        Dim places = Function(sel As Func(Of Integer(), Integer)) ps.Select(sel).Distinct().OrderBy(Function(d) d).ToArray()
        Assert.Equal({1, 2}, places(Function(p) p(0) \ 1000))
        Assert.Equal({3}, places(Function(p) p(0) \ 100 Mod 10))
        Assert.Equal({5, 6}, places(Function(p) p(0) Mod 10))
        Assert.Equal({1, 2}, places(Function(p) p(1) \ 10))
        ' The highest filled place sets the digit counts, four for the upper number and two for
        ' the lower.
        Assert.Equal("4", f.ComboBox3.Text) : Assert.Equal("2", f.ComboBox4.Text)
        ' 割る数の範囲に0があっても0では割らない
        f.ComboBox2.Text = "割り算" : f.yl10.Text = "" : f.yh10.Text = "" : f.yh.Text = "2"
        ' Divisors may now be 0, 1 or 2, and no message box may appear.
        Assert.Equal(0, MessagesDuring(Sub() ps = Problems(Preview(f).Texts)))
        Assert.Equal(20, ps.Count)
        ' A zero divisor would make Mod throw here.
        Assert.All(ps, Sub(p) Assert.Equal(0, p(0) Mod p(1)))
        ' 上の数がいつも下の数以下の引き算は、作れないと知らせて終わる
        f.ComboBox2.Text = "引き算" : f.yl1000.Text = "9" : f.yh1000.Text = "9"
        Dim qx() As Integer = Nothing, qy() As Integer = Nothing
        ' The boxes now make every lower number at least 9000 and every upper number at most 2396,
        ' so no subtraction fits.
        Assert.NotEqual(0, MessagesDuring(Sub() Call New mondai(4, 4, 20).Qxy(qx, qy)))
        Assert.Null(qx)
    End Sub

    <Fact>
    Sub HissanOrAcrossLayout()
        Dim r = Preview(Sheet("引き算", hissan:=True))
        ' Hissan draws one rule per problem and the minus sign as its own text.
        Assert.Equal(10, r.Lines)
        Assert.Equal(10, r.Texts.Where(Function(t) t = "－").Count())
        Assert.Empty(Problems(r.Texts))
        r = Preview(Sheet("引き算", hissan:=False))
        Assert.Equal(0, r.Lines)
        Assert.Equal(10, Problems(r.Texts).Count)
    End Sub

    <Fact>
    Sub AnswerLineWithResults()
        For Each op In Ops
            Dim r = Preview(Sheet(op))
            Dim ans = Problems(r.Texts).Select(Function(p, i) " (" & (i + 1) & ")" & {p(0) + p(1), p(0) - p(1), p(0) * p(1), p(0) \ p(1)}(Array.IndexOf(Ops, op))).ToArray()
            ' 5行のうち3行目までが1行目に、残りが2行目に並ぶ
            Assert.Equal("こたえ：" & String.Concat(ans.Take(6)), r.Texts(r.Texts.Count - 2))
            Assert.Equal("        " & String.Concat(ans.Skip(6)), r.Texts.Last())
        Next
        Assert.DoesNotContain(Preview(Sheet("足し算", kotae:=False)).Texts, Function(t) t.StartsWith("こたえ"))
    End Sub

    <Fact>
    Sub PrintThroughDialogAndDirectly()
        Dim f = Sheet("足し算")
        ' Fires inside the print dialog's modal loop and presses the default button of the newest
        ' form.
        Soon(Sub() Application.OpenForms(Application.OpenForms.Count - 1).AcceptButton.PerformClick())
        Dim dialog = PrintedText(AddressOf f.Button2.PerformClick)
        Assert.Contains("テスト(#", dialog)
        Assert.Equal(10, Problems({dialog}).Count)
        Dim shown = Problems(Preview(f).Texts)
        ' Button3 must print exactly the previewed problems in the same order.
        Assert.Equal(shown, Problems({PrintedText(AddressOf f.Button3.PerformClick)}))
    End Sub
End Class
