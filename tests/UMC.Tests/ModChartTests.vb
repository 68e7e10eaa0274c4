Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Public Class ModChartTests

    <Fact>
    Public Sub AddChart_PicksTheXUnitBySpanAndShowsBytesAsMB()
        Ui.Run(Sub()
                   Dim ch As New Chart
                   Mod_Chart.Create_Chart(ch)
                   ' 1 秒間隔で 180 秒までは秒、2 時間までは分、それより長いと時間
                   For Each c In {(180, "経過時間（秒）", 1.0), (181, "経過時間（分）", 1 / 60), (7200, "経過時間（分）", 1 / 60), (7201, "経過時間（時間）", 1 / 3600)}
                       Dim data(c.Item1 - 1) As Long
                       ' 3145728 bytes is 3 × 1024 × 1024, so the plotted value must be exactly
                       ' 3.0 MB.
                       data(1) = 3145728
                       Mod_Chart.Add_Chart(ch, True, 2, data, "物理")
                       Assert.Equal(c.Item2, ch.ChartAreas.Single().AxisX.Title)
                       Assert.Equal(c.Item3, ch.Series.Single().Points(1).XValue, 9)
                       Assert.Equal(3.0, ch.Series.Single().Points(1).YValues(0))
                   Next
                   ' 1 秒に満たない端数も経過時間に入る
                   My.Forms.Form1.Timer1.Interval = 1500
                   Mod_Chart.Add_Chart(ch, True, 2, {0L, 0L}, "物理")
                   ' Point 1 sits one interval after point 0, here 1.5 s, and two points stay in
                   ' the seconds unit.
                   Assert.Equal(1.5, ch.Series.Single().Points(1).XValue)

                   ' 最大値は 0 より大きいときだけ両方の Y 軸に渡り、sw が False なら系列を足す
                   Mod_Chart.Add_Chart(ch, False, 10, {0L}, "ｺﾐｯﾄﾁｬｰｼﾞ", False, 80, 900, True)
                   Assert.Equal(80.0, ch.ChartAreas.Single().AxisY.Maximum)
                   Assert.Equal(900.0, ch.ChartAreas.Single().AxisY2.Maximum)
                   Assert.Equal({SeriesChartType.Line, SeriesChartType.Area}, ch.Series.Select(Function(s) s.ChartType).ToArray())
                   Assert.Equal(AxisType.Secondary, ch.Series(1).YAxisType)
                   ' A later call without maxima sets AxisY back to NaN, the automatic scale.
                   Mod_Chart.Add_Chart(ch, True, 2, {0L}, "物理")
                   Assert.True(Double.IsNaN(ch.ChartAreas.Single().AxisY.Maximum))
               End Sub)
    End Sub

    <Fact>
    Public Sub GetColor_HasElevenColoursAndNoneAfter()
        Dim expected As Color() = {Color.Black, Color.Red, Color.Blue, Color.Green, Color.Yellow, Color.Violet,
                                   Color.Gray, Color.Aqua, Color.Orange, Color.Pink, Color.FromArgb(80, 0, 255, 55), Color.Empty}
        ' Indexes 0 to 10 map to colours and 11 gives Color.Empty.
        Assert.Equal(expected, Enumerable.Range(0, 12).Select(Function(i) Mod_Chart.GetColor(CByte(i))))
    End Sub

    <Fact>
    Public Sub SaveImageChart_AnUnknownNumberSavesJpeg()
        Ui.Run(Sub()
                   Dim ch As New Chart With {.Size = New Size(200, 100)}
                   Dim file As String = Path.GetTempFileName()
                   ' Format 3 is not one the helper knows, and the file still comes out as JPEG,
                   ' whose data starts FF D8.
                   Mod_Chart.SaveImage_Chart(ch, file, 3)
                   Assert.Equal({&HFF, &HD8}, System.IO.File.ReadAllBytes(file).Take(2).Select(Function(b) CInt(b)))
               End Sub)
    End Sub

End Class
