<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xl1000 = New System.Windows.Forms.TextBox()
        Me.xh1000 = New System.Windows.Forms.TextBox()
        Me.xl100 = New System.Windows.Forms.TextBox()
        Me.xh100 = New System.Windows.Forms.TextBox()
        Me.xl10 = New System.Windows.Forms.TextBox()
        Me.xh10 = New System.Windows.Forms.TextBox()
        Me.xl = New System.Windows.Forms.TextBox()
        Me.xh = New System.Windows.Forms.TextBox()
        Me.yl1000 = New System.Windows.Forms.TextBox()
        Me.yh1000 = New System.Windows.Forms.TextBox()
        Me.yl100 = New System.Windows.Forms.TextBox()
        Me.yh100 = New System.Windows.Forms.TextBox()
        Me.yl10 = New System.Windows.Forms.TextBox()
        Me.yh10 = New System.Windows.Forms.TextBox()
        Me.yl = New System.Windows.Forms.TextBox()
        Me.yh = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "題名"
        Me.ComboBox1.Location = New System.Drawing.Point(70, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(250, 20)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "計算"
        Me.ComboBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.graph4.My.MySettings.Default, "enzan", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"足し算", "引き算", "掛け算", "割り算"})
        Me.ComboBox2.Location = New System.Drawing.Point(70, 40)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(100, 20)
        Me.ComboBox2.Text = Global.graph4.My.MySettings.Default.enzan
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "列"
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.graph4.My.MySettings.Default, "retu", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox1.Location = New System.Drawing.Point(70, 68)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 19)
        Me.TextBox1.Text = Global.graph4.My.MySettings.Default.retu
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(120, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "行"
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.graph4.My.MySettings.Default, "gyo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox2.Location = New System.Drawing.Point(150, 68)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(40, 19)
        Me.TextBox2.Text = Global.graph4.My.MySettings.Default.gyo
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(200, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "文字"
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.graph4.My.MySettings.Default, "fontsize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox3.Location = New System.Drawing.Point(240, 68)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(40, 19)
        Me.TextBox3.Text = Global.graph4.My.MySettings.Default.fontsize
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "右上"
        Me.TextBox4.Location = New System.Drawing.Point(70, 96)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(250, 19)
        Me.CheckBox1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.graph4.My.MySettings.Default, "hissan", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = Global.graph4.My.MySettings.Default.hissan
        Me.CheckBox1.Location = New System.Drawing.Point(12, 124)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "筆算"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(120, 124)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "こたえ"
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(12, 154)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "桁数"
        Me.ComboBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.graph4.My.MySettings.Default, "xketa", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.ComboBox3.Location = New System.Drawing.Point(120, 152)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(50, 20)
        Me.ComboBox3.Text = Global.graph4.My.MySettings.Default.xketa
        Me.ComboBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.graph4.My.MySettings.Default, "yketa", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.ComboBox4.Location = New System.Drawing.Point(180, 152)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(50, 20)
        Me.ComboBox4.Text = Global.graph4.My.MySettings.Default.yketa
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(12, 182)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "位ごとの範囲（下限・上限）"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(70, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "千の位　　百の位　　十の位　　一の位"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "上の数"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 259)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "下の数"
        Me.xl1000.Location = New System.Drawing.Point(70, 230)
        Me.xl1000.Name = "xl1000"
        Me.xl1000.Size = New System.Drawing.Size(24, 19)
        Me.xl1000.Text = "0"
        Me.xh1000.Location = New System.Drawing.Point(98, 230)
        Me.xh1000.Name = "xh1000"
        Me.xh1000.Size = New System.Drawing.Size(24, 19)
        Me.xh1000.Text = "0"
        Me.xl100.Location = New System.Drawing.Point(134, 230)
        Me.xl100.Name = "xl100"
        Me.xl100.Size = New System.Drawing.Size(24, 19)
        Me.xl100.Text = "0"
        Me.xh100.Location = New System.Drawing.Point(162, 230)
        Me.xh100.Name = "xh100"
        Me.xh100.Size = New System.Drawing.Size(24, 19)
        Me.xh100.Text = "0"
        Me.xl10.Location = New System.Drawing.Point(198, 230)
        Me.xl10.Name = "xl10"
        Me.xl10.Size = New System.Drawing.Size(24, 19)
        Me.xl10.Text = "1"
        Me.xh10.Location = New System.Drawing.Point(226, 230)
        Me.xh10.Name = "xh10"
        Me.xh10.Size = New System.Drawing.Size(24, 19)
        Me.xh10.Text = "9"
        Me.xl.Location = New System.Drawing.Point(262, 230)
        Me.xl.Name = "xl"
        Me.xl.Size = New System.Drawing.Size(24, 19)
        Me.xl.Text = "0"
        Me.xh.Location = New System.Drawing.Point(290, 230)
        Me.xh.Name = "xh"
        Me.xh.Size = New System.Drawing.Size(24, 19)
        Me.xh.Text = "9"
        Me.yl1000.Location = New System.Drawing.Point(70, 256)
        Me.yl1000.Name = "yl1000"
        Me.yl1000.Size = New System.Drawing.Size(24, 19)
        Me.yl1000.Text = "0"
        Me.yh1000.Location = New System.Drawing.Point(98, 256)
        Me.yh1000.Name = "yh1000"
        Me.yh1000.Size = New System.Drawing.Size(24, 19)
        Me.yh1000.Text = "0"
        Me.yl100.Location = New System.Drawing.Point(134, 256)
        Me.yl100.Name = "yl100"
        Me.yl100.Size = New System.Drawing.Size(24, 19)
        Me.yl100.Text = "0"
        Me.yh100.Location = New System.Drawing.Point(162, 256)
        Me.yh100.Name = "yh100"
        Me.yh100.Size = New System.Drawing.Size(24, 19)
        Me.yh100.Text = "0"
        Me.yl10.Location = New System.Drawing.Point(198, 256)
        Me.yl10.Name = "yl10"
        Me.yl10.Size = New System.Drawing.Size(24, 19)
        Me.yl10.Text = "0"
        Me.yh10.Location = New System.Drawing.Point(226, 256)
        Me.yh10.Name = "yh10"
        Me.yh10.Size = New System.Drawing.Size(24, 19)
        Me.yh10.Text = "0"
        Me.yl.Location = New System.Drawing.Point(262, 256)
        Me.yl.Name = "yl"
        Me.yl.Size = New System.Drawing.Size(24, 19)
        Me.yl.Text = "1"
        Me.yh.Location = New System.Drawing.Point(290, 256)
        Me.yh.Name = "yh"
        Me.yh.Size = New System.Drawing.Size(24, 19)
        Me.yh.Text = "9"
        Me.Button1.Location = New System.Drawing.Point(12, 290)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 25)
        Me.Button1.Text = "プレビュー"
        Me.Button2.Location = New System.Drawing.Point(116, 290)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 25)
        Me.Button2.Text = "印刷..."
        Me.Button3.Location = New System.Drawing.Point(220, 290)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 25)
        Me.Button3.Text = "そのまま印刷"
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(340, 12)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(440, 620)
        Me.PrintDialog1.UseEXDialog = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 644)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.yh)
        Me.Controls.Add(Me.yl)
        Me.Controls.Add(Me.yh10)
        Me.Controls.Add(Me.yl10)
        Me.Controls.Add(Me.yh100)
        Me.Controls.Add(Me.yl100)
        Me.Controls.Add(Me.yh1000)
        Me.Controls.Add(Me.yl1000)
        Me.Controls.Add(Me.xh)
        Me.Controls.Add(Me.xl)
        Me.Controls.Add(Me.xh10)
        Me.Controls.Add(Me.xl10)
        Me.Controls.Add(Me.xh100)
        Me.Controls.Add(Me.xl100)
        Me.Controls.Add(Me.xh1000)
        Me.Controls.Add(Me.xl1000)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "F1"
        Me.Text = "計算問題"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xl1000 As System.Windows.Forms.TextBox
    Friend WithEvents xh1000 As System.Windows.Forms.TextBox
    Friend WithEvents xl100 As System.Windows.Forms.TextBox
    Friend WithEvents xh100 As System.Windows.Forms.TextBox
    Friend WithEvents xl10 As System.Windows.Forms.TextBox
    Friend WithEvents xh10 As System.Windows.Forms.TextBox
    Friend WithEvents xl As System.Windows.Forms.TextBox
    Friend WithEvents xh As System.Windows.Forms.TextBox
    Friend WithEvents yl1000 As System.Windows.Forms.TextBox
    Friend WithEvents yh1000 As System.Windows.Forms.TextBox
    Friend WithEvents yl100 As System.Windows.Forms.TextBox
    Friend WithEvents yh100 As System.Windows.Forms.TextBox
    Friend WithEvents yl10 As System.Windows.Forms.TextBox
    Friend WithEvents yh10 As System.Windows.Forms.TextBox
    Friend WithEvents yl As System.Windows.Forms.TextBox
    Friend WithEvents yh As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
