''' <summary>
''' Keeps one Pprint for the form's lifetime and hands each button to it, so Button3 finds the state
''' Button1's preview left.
''' </summary>
Public Class F1
    Friend pp As New Pprint

    Private Sub F1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Seeds Rnd anew on each run.
        Randomize()
    End Sub

    'プレビュー
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        pp.ipreview()
    End Sub

    '印刷ダイアログから印刷
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        pp.setprint()
    End Sub

    'プレビューと同じ問題をそのまま印刷
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        pp.iprint()
    End Sub
End Class
