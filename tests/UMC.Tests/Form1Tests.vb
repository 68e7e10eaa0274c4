Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Form1Tests

    ''' <summary>
    ''' Each test measures its own process, so a process with this name is running for as long as
    ''' the test runs.
    ''' </summary>
    Private ReadOnly ownName As String = Process.GetCurrentProcess().ProcessName

    ''' <summary>Form1 を表示し、このテストのプロセスを dataLenMax 回測定し終えるまで待つ</summary>
    Private Function Measured(ByVal samples As Integer) As Form1
        Dim f As Form1 = My.Forms.Form1
        f.Show()
        f.ProcessNameString = ownName
        f.dataLenMax = samples
        f.開始ToolStripMenuItem.PerformClick()
        Assert.True(Ui.WaitUntil(Function() Not f.Timer1.Enabled, samples + 10))
        Return f
    End Function

    <Fact>
    Public Sub Start_OpensTheTrialMainFormAndExitClosesIt()
        Ui.Run(Sub()
                   ' Clearing FirstRun and saving makes the next start behave as a first run,
                   ' which the assertion on FirstRun below expects to be stamped with the current
                   ' time.
                   My.Settings.FirstRun = Nothing
                   My.Settings.Save()
                   Dim main As Form1 = Nothing
                   Dim title As String = "", chartShown, gridShown, advancedShown As Boolean
                   ' My.Application.Run blocks in its own message loop until the main form closes,
                   ' so the form is read from this timer's tick inside that loop; the tick stops
                   ' the timer so it runs once, and clicking the exit item is what lets Run
                   ' return.
                   Dim timer As New Timer With {.Interval = 500}
                   AddHandler timer.Tick, Sub()
                                              timer.Stop()
                                              main = DirectCast(My.Application.OpenForms(0), Form1)
                                              title = main.Text
                                              chartShown = main.Chart1.Visible
                                              gridShown = main.DataGridView1.Visible
                                              advancedShown = main.詳細設定ToolStripMenuItem.Available
                                              main.終了ToolStripMenuItem.PerformClick()
                                          End Sub
                   timer.Start()
                   My.Application.Run(New String() {})

                   Assert.Equal("UMC メモリ使用量測定 【試用版】", title)
                   ' Or on Booleans evaluates all three, so the assertion fails if any of the
                   ' chart, grid or advanced-settings item is showing in trial mode.
                   Assert.False(chartShown Or gridShown Or advancedShown)
                   Assert.InRange(My.Settings.FirstRun, Now.AddMinutes(-1), Now)
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChooseProcess_ListsProcessesAndSetsTheNameAndTitle()
        Ui.Run(Sub()
                   Dim f As Form1 = My.Forms.Form1
                   f.Show()
                   Dim listed As New List(Of String)
                   Ui.Answer(Sub() f.対象のプロセスを指定ToolStripMenuItem.PerformClick(),
                             Sub(dialog)
                                 Dim form2 As Form2 = DirectCast(dialog, Form2)
                                 listed = form2.ListBox1.Items.Cast(Of String)().ToList()
                                 form2.ListBox1.SelectedItem = ownName
                                 form2.Button1.PerformClick()
                             End Sub)

                   ' Comparing the list with its own distinct, sorted copy proves it already had
                   ' no duplicates and was in order.
                   Assert.Equal(listed.Distinct().OrderBy(Function(n) n), listed)
                   Assert.Contains(ownName, listed)
                   Assert.Equal(ownName, f.ProcessNameString)
                   ' Choosing a process also rewrites the chart title, full-width space included,
                   ' and makes the chart and grid visible.
                   Assert.Equal("メモリ使用量測定　[" & ownName & "]", f.Chart1.Titles(0).Text)
                   Assert.True(f.Chart1.Visible And f.DataGridView1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_WithoutAProcessAsksForOneAndStartsNothing()
        Ui.Run(Sub()
                   Dim f As Form1 = My.Forms.Form1
                   f.Show()
                   Dim message As String = ""
                   Ui.Answer(Sub() f.開始ToolStripMenuItem.PerformClick(),
                             Sub(box)
                                 ' The message box is answered like a dialog; its text is read
                                 ' through Ui.MessageText before closing it.
                                 message = Ui.MessageText(box)
                                 box.Close()
                             End Sub)

                   Assert.Equal("プロセスを指定してください", message)
                   Assert.False(f.Timer1.Enabled)
                   Assert.True(f.開始ToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_SamplesEveryTickAndStopsAfterDataLenMax()
        Ui.Run(Sub()
                   Dim f As Form1 = My.Forms.Form1
                   f.Show()
                   f.ProcessNameString = ownName
                   f.dataLenMax = 3
                   f.開始ToolStripMenuItem.PerformClick()

                   ' 開始するとすぐに一回測り、測定中はメニューを止めて桃色にする
                   Assert.Equal(1, f.DataGridView1.RowCount)
                   Assert.Equal(Color.Pink, f.MenuStrip1.BackColor)
                   Assert.False(f.開始ToolStripMenuItem.Enabled Or f.データをファイルに保存ToolStripMenuItem.Enabled)
                   Assert.True(f.停止ToolStripMenuItem.Enabled)

                   ' Three samples at the default interval take a few seconds; the timer stopping
                   ' on its own shows that dataLenMax ends the run.
                   Assert.True(Ui.WaitUntil(Function() Not f.Timer1.Enabled, 10))
                   Assert.Equal(3, f.DataGridView1.RowCount)
                   ' Column 0 numbers samples from 0, so the third row holds 2.
                   Assert.Equal(2, f.DataGridView1.Item(0, 2).Value)
                   ' Memory is shown as text such as 35.2M (36044.8K), each part with one decimal.
                   Assert.Matches("^\d+\.\dM \(\d+\.\dK\)$", CStr(f.DataGridView1.Item(2, 2).Value))
                   Assert.Equal(Color.LightBlue, f.MenuStrip1.BackColor)
                   Assert.True(f.開始ToolStripMenuItem.Enabled)

                   ' 物理（青）、仮想（赤）、第２軸のコミットチャージ
                   Dim series As List(Of Series) = f.Chart1.Series.ToList()
                   ' The third series uses palette entry 10 and is the only one on the secondary
                   ' axis.
                   Assert.Equal({Color.Blue, Color.Red, Mod_Chart.GetColor(10)}, series.Select(Function(s) s.Color))
                   Assert.Equal(AxisType.Secondary, series(2).YAxisType)
                   ' Chart values are in MB; the factor-of-two range tolerates the process's own
                   ' memory changing between the sample and this read.
                   Dim workingSetMB As Double = Process.GetCurrentProcess().WorkingSet64 / 1024 / 1024
                   Assert.InRange(series(0).Points(2).YValues(0), workingSetMB / 2, workingSetMB * 2)

                   ' 仮想とコミットチャージを消すと物理だけを描き、前のデータは消える
                   f.Y1ChartFlg = False
                   f.Y2ChartFlg = False
                   f.dataLenMax = 2
                   f.開始ToolStripMenuItem.PerformClick()
                   Assert.True(Ui.WaitUntil(Function() Not f.Timer1.Enabled, 10))
                   ' A new start clears the rows and series of the previous run, so only the two
                   ' new samples of the single physical series remain.
                   Assert.Equal(2, f.DataGridView1.RowCount)
                   Assert.Equal(2, f.Chart1.Series.Single().Points.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Stop_EndsSamplingAtOnce()
        Ui.Run(Sub()
                   Dim f As Form1 = My.Forms.Form1
                   f.Show()
                   f.ProcessNameString = ownName
                   f.開始ToolStripMenuItem.PerformClick()
                   f.停止ToolStripMenuItem.PerformClick()

                   Assert.False(f.Timer1.Enabled)
                   Assert.True(f.開始ToolStripMenuItem.Enabled And Not f.停止ToolStripMenuItem.Enabled)
                   Assert.Equal(Color.LightBlue, f.MenuStrip1.BackColor)
                   ' A condition that is never true just pumps messages for two seconds, long
                   ' enough for a stray tick to add a row if the timer were still running.
                   Ui.WaitUntil(Function() False, 2)
                   Assert.Equal(1, f.DataGridView1.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub Grid_KeepsTheLast50Rows()
        Ui.Run(Sub()
                   ' Set before Measured so that the 55 samples finish well inside the Run time
                   ' limit; My.Forms.Form1 here is the same instance Measured will use.
                   My.Forms.Form1.Timer1.Interval = 10
                   Dim f As Form1 = Measured(55)

                   ' Samples 0 to 54 were taken and only the last 50 kept, so the first row is
                   ' sample 5.
                   Assert.Equal(50, f.DataGridView1.RowCount)
                   Assert.Equal(5, f.DataGridView1.Item(0, 0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveChart_WritesTheFormatOfTheExtension()
        Ui.Run(Sub()
                   Dim f As Form1 = Measured(2)
                   Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
                   Dim png As String = Path.Combine(dir, "chart.png")
                   Dim bmp As String = Path.Combine(dir, "chart.bmp")
                   Dim other As String = Path.Combine(dir, "chart.gif")
                   ' The extension picks the format: .png and .bmp give those formats and any
                   ' other, such as .gif, falls back to JPEG, as the file signatures below show.
                   Ui.Answer(Sub() f.グラフをファイルに保存ToolStripMenuItem.PerformClick(), Ui.SaveAs(png))
                   Ui.Answer(Sub() f.名前を付けて画像を保存ToolStripMenuItem.PerformClick(), Ui.SaveAs(bmp))
                   Ui.Answer(Sub() f.名前を付けて画像を保存ToolStripMenuItem.PerformClick(), Ui.SaveAs(other))

                   Assert.Equal({&H89, &H50, &H4E, &H47}, File.ReadAllBytes(png).Take(4).Select(Function(b) CInt(b)))
                   Assert.Equal("BM", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(bmp), 0, 2))
                   Assert.Equal({&HFF, &HD8}, File.ReadAllBytes(other).Take(2).Select(Function(b) CInt(b)))

                   ' 画像には物理（青）と仮想（赤）の線が描かれている
                   Using image As New Bitmap(png)
                       Dim colors As New HashSet(Of Integer)
                       ' Every second column is enough to find the blue and red line pixels while
                       ' halving the GetPixel calls.
                       For x As Integer = 0 To image.Width - 1 Step 2
                           For y As Integer = 0 To image.Height - 1
                               colors.Add(image.GetPixel(x, y).ToArgb())
                           Next
                       Next
                       Assert.Contains(Color.Blue.ToArgb(), colors)
                       Assert.Contains(Color.Red.ToArgb(), colors)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveData_WritesCsvOrTableWithEverySampleInBytes()
        Ui.Run(Sub()
                   Dim f As Form1 = Measured(3)
                   Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
                   Dim csv As String = Path.Combine(dir, "data.csv")
                   Dim txt As String = Path.Combine(dir, "data.txt")
                   Dim other As String = Path.Combine(dir, "data.log")
                   Ui.Answer(Sub() f.データをファイルに保存ToolStripMenuItem.PerformClick(), Ui.SaveAs(csv))
                   Ui.Answer(Sub() f.DetaToolStripMenuItem.PerformClick(), Ui.SaveAs(txt))
                   Ui.Answer(Sub() f.DetaToolStripMenuItem.PerformClick(), Ui.SaveAs(other))

                   ' Blank lines are dropped; what remains is the process name, the heading and
                   ' one line per sample, five lines for three samples.
                   Dim lines As String() = File.ReadAllLines(csv).Where(Function(l) l <> "").ToArray()
                   Assert.Equal(ownName & ",", lines(0))
                   Assert.Equal("No,日時,物理メモリ使用量（byte）,仮想メモリ使用量（byte）,コミットチャージ（byte）,", lines(1))
                   Assert.Equal(5, lines.Length)
                   Dim last As String() = lines(4).Split(","c)
                   Assert.Equal("2", last(0))
                   ' バイト数は一覧の M 表示と同じ測定値
                   Assert.StartsWith((CLng(last(2)) / 1024 / 1024).ToString("0.0") & "M", CStr(f.DataGridView1.Item(2, 2).Value))

                   Dim table As String() = File.ReadAllLines(txt)
                   Assert.Equal(ownName, table(0))
                   ' In the text table the sample number is right-aligned in five characters and
                   ' the physical and virtual byte counts equal the CSV's.
                   Assert.Matches("^    2 \| \d{4}/\d\d/\d\d \d\d:\d\d:\d\d \| +" & last(2) & " \| +" & last(3) & " \| +\d+$", table(5))
                   ' A .log name gets the same table as .txt, so only .csv selects CSV.
                   Assert.Equal(table, File.ReadAllLines(other))
               End Sub)
    End Sub

End Class
