' Builds and updates a memory-usage chart on a Windows Forms Chart control. Create_Chart is meant
' to run first: it clears the control and adds the border skin, a legend and a title that
' Title_Change can later retext by index. Add_Chart is then called once per data series. Each call
' throws away and rebuilds the chart area and its axes, scales the X values from Form1.Timer1's
' interval and converts byte samples to megabytes. GetColor maps small numeric codes to line
' colors, and SaveImage_Chart writes the finished chart to an image file.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Module Mod_Chart

    ''' <summary>
    ''' ﾁｬｰﾄの作成
    ''' </summary>
    ''' <param name="ch"></param>
    ''' <remarks></remarks>
    Public Sub Create_Chart(ByVal ch As Chart)
        ' Clearing all four collections first lets the chart be set up again without stacking
        ' duplicate areas, series, titles or legends.
        ch.ChartAreas.Clear()
        ch.Series.Clear()
        ch.Titles.Clear()
        ch.Legends.Clear()

        '表示領域の枠線や背景色などを指定
        ch.BorderSkin.SkinStyle = BorderSkinStyle.FrameTitle2
        ch.BorderSkin.BackColor = Color.Silver

        'ﾁｬｰﾄ表示領域の作成
        Dim ChartArea1 As New ChartArea
        'X軸の上限、下限に数字の幅分の余白をつけるか
        ChartArea1.AxisX.IsMarginVisible = False
        ch.ChartAreas.Add(ChartArea1)

        '凡例の作成
        Dim Legend1 As New Legend
        Legend1.Name = "Legend1"
        'Legendの配置を指定(画面上部)
        Legend1.Docking = Docking.Top
        Legend1.BackColor = Color.Transparent
        ch.Legends.Add(Legend1)

        'タイトルの設定
        Dim title As New Title
        title.Name = "Title1"
        title.Text = "メモリ使用量"
        title.Alignment = System.Drawing.ContentAlignment.TopCenter
        title.Font = New Font("MS ゴシック", 12, FontStyle.Bold)
        title.ForeColor = Color.Black
        title.ShadowColor = Color.Gray
        title.ShadowOffset = 2
        ' Create_Chart leaves this single title at index 0, which is the index Title_Change must
        ' use to retext it.
        ch.Titles.Add(title)

    End Sub

    ''' <summary>
    ''' コントロールのタイトルを変更する
    ''' </summary>
    ''' <param name="ch"></param>
    ''' <param name="TitleIndex"></param>
    ''' <param name="TitleText"></param>
    ''' <remarks></remarks>
    Public Sub Title_Change(ByVal ch As Chart, ByVal TitleIndex As Integer, ByVal TitleText As String)
        ' ElementAt takes the zero-based position in the Titles collection.
        ch.Titles.ElementAt(TitleIndex).Text = TitleText
    End Sub

    ''' <summary>
    ''' ﾁｬｰﾄにデータを追加する
    ''' </summary>
    ''' <param name="ch">対象の子ﾁｬｰﾄ</param>
    ''' <param name="sw">True:子ﾁｬｰﾄを初期化する</param>
    ''' <param name="ColorInt">追加線の色</param>
    ''' <param name="ChartData">追加するデータ（Byte単位）</param>
    ''' <param name="SeriesText">追加するデータの名称</param>
    ''' <remarks></remarks>
    ''' Y2Flg 大きめなデータなどﾒﾓﾘ量にくらべて突出したグラフはデータ追加時にグラフの調整を行う
    Public Sub Add_Chart(ByVal ch As Chart, ByVal sw As Boolean, ByVal ColorInt As Byte, ByVal ChartData() As Long, _
                         ByVal SeriesText As String, Optional ByVal First_AxisY As Boolean = True,
                         Optional MaxData1 As Integer = 0, Optional MaxData2 As Integer = 0, _
                         Optional ByVal Y2Flg As Boolean = True)

        ' The chart area is rebuilt on every call, so the axis titles, units and maxima come from
        ' the parameters of the latest call, even for series kept from earlier calls.
        ch.ChartAreas.Clear()

        ' Interval is in milliseconds; seconds keep their fraction, so 2500 ms becomes 2.5.
        Dim TimerInterval As Double = Form1.Timer1.Interval / 1000

        '子ﾁｬｰﾄの初期化
        Select Case sw
            Case False
            Case True
                ' Only when sw is True are earlier series removed; with False the new series is
                ' appended, so several series can be combined through successive calls.
                ch.Series.Clear()
        End Select

        '表示領域の作成
        Dim chartarea1 As New ChartArea
        'X軸の上限、下限に数字の幅分の余白をつけるか
        chartarea1.AxisX.IsMarginVisible = False
        chartarea1.BorderColor = System.Drawing.Color.Black
        chartarea1.BorderWidth = 1
        chartarea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid

        Dim XInterval As Integer
        XInterval = 1
        'X軸の詳細設定
        With chartarea1.AxisX
            ' The total span in seconds, samples times seconds per sample, picks the X unit. For
            ' example, 300 samples at 1000 ms give 300 s, which is over 180 s but not over 7200 s,
            ' so minutes are used with XInterval 60. 4000 samples at 2000 ms give 8000 s and
            ' switch to hours.
            If (ChartData.Length * TimerInterval) > (2 * 3600) Then
                .Title = "経過時間（時間）"
                XInterval = 3600
            ElseIf (ChartData.Length * TimerInterval) > (3 * 60) Then
                .Title = "経過時間（分）"
                XInterval = 60
            Else
                .Title = "経過時間（秒）"
                XInterval = 1
            End If
            .TitleFont = New System.Drawing.Font("MS ゴシック", 10)
            .MajorGrid.LineColor = Color.Gray
            .MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        End With

        'ﾒﾓﾘ（第１）Y軸の設定
        With chartarea1.AxisY
            .Title = "メモリ使用量(MByte)"
            .TitleFont = New System.Drawing.Font("MS ゴシック", 10)
            .TitleForeColor = Color.Blue
            .LabelStyle.ForeColor = Color.Blue
            .Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.True

            '最大最少が最初と同じでない場合高さをあてはめる
            '既にﾃﾞｰﾀが存在するかあらかじめ分かっている場合に設定する
            .MajorGrid.LineColor = Color.Blue
            .MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot

            '最大値
            If MaxData1 > 0 Then
                ' A zero or negative MaxData1 leaves the new axis at automatic scaling. The value
                ' is compared in the same megabyte units the points are plotted in.
                .Maximum = MaxData1
            End If
        End With

        'ｺﾐｯﾄﾁｬｰｼﾞY軸の設定
        If Y2Flg = True Then
            ' The secondary axis is shown only when Y2Flg is True. MaxData2 then caps it the same
            ' way MaxData1 caps the primary axis.
            With chartarea1.AxisY2
                .Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.True
                .Title = "ｺﾐｯﾄﾁｬｰｼﾞ(MByte)"
                .TitleFont = New System.Drawing.Font("MS ゴシック", 10)
                .TitleForeColor = Color.Green
                .LabelStyle.ForeColor = Color.Green

                '最大最少が最初と同じでない場合高さをあてはめる
                '既にﾃﾞｰﾀが存在するかあらかじめ分かっている場合に設定する
                .MajorGrid.LineColor = Color.Green
                .MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot

                '最大値
                If MaxData2 > 0 Then
                    .Maximum = MaxData2
                End If
            End With
        End If
        ch.ChartAreas.Add(chartarea1)

        Dim series1 As New Series
        series1.LegendText = SeriesText
        series1.BorderWidth = 1


        series1.Color = GetColor(ColorInt)
        ' False puts the series on the secondary axis as a filled area; True draws it as a line on
        ' the primary axis.
        Select Case First_AxisY
            Case False
                series1.ChartType = SeriesChartType.Area
                series1.YAxisType = AxisType.Secondary
            Case True
                series1.YAxisType = AxisType.Primary
                series1.ChartType = SeriesChartType.Line
        End Select

        Dim i As Integer
        For i = 0 To ChartData.Length - 1
            ' X is elapsed time in the unit chosen above, and Y is megabytes. For example, with
            ' TimerInterval 1 and XInterval 60, sample i = 120 plots at x = 2, and 52428800 bytes
            ' plots at y = 50. VB's / operator yields a Double, so fractions are kept. An empty
            ' ChartData adds no points.
            series1.Points.AddXY((i * TimerInterval) / XInterval, ChartData(i) / (1024 * 1024))
        Next

        ch.Series.Add(series1)

    End Sub

    ''' <summary>
    ''' 文字列の色を返す
    ''' </summary>
    ''' <param name="index">文字列の色に対応する数値</param>
    ''' <returns>対象の色を返す</returns>
    ''' <remarks></remarks>
    Public Function GetColor(ByVal index As Byte) As Color
        ' Codes 0 to 9 give opaque named colors. Code 10 gives a green with alpha 80 of 255, so
        ' lines behind a filled area stay visible.
        Select Case index
            Case 0      '黒
                Return System.Drawing.Color.Black

            Case 1      '赤
                Return System.Drawing.Color.Red

            Case 2      '青
                Return System.Drawing.Color.Blue

            Case 3      '緑
                Return System.Drawing.Color.Green

            Case 4      '黄
                Return System.Drawing.Color.Yellow

            Case 5      '紫
                Return System.Drawing.Color.Violet

            Case 6      '灰
                Return System.Drawing.Color.Gray

            Case 7      '水色
                Return System.Drawing.Color.Aqua

            Case 8      'オレンジ色
                Return System.Drawing.Color.Orange

            Case 9      'ﾋﾟﾝｸ色
                Return System.Drawing.Color.Pink

            Case 10      'やや透過色
                Return System.Drawing.Color.FromArgb(80, 0, 255, 55)

        End Select
    End Function

    ''' <summary>
    ''' チャートの画像を保存する
    ''' </summary>
    ''' <param name="ch">対象となるチャート</param>
    ''' <param name="SaveFilePath">保存ファイル名（拡張子 *.*）</param>
    ''' <param name="ImgFormat">チャート画像の保存形式</param>
    ''' <remarks></remarks>
    Public Sub SaveImage_Chart(ByVal ch As Chart, ByVal SaveFilePath As String, Optional ByVal ImgFormat As Byte = 0)
        ' Code 0 and any unrecognised code both produce JPEG. The path is used as given, so its
        ' extension is not adjusted to match the chosen format.
        Select Case ImgFormat
            Case 0

                ch.SaveImage(SaveFilePath, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Jpeg)
            Case 1
                ch.SaveImage(SaveFilePath, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp)
            Case 2
                ch.SaveImage(SaveFilePath, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Png)
            Case Else
                ch.SaveImage(SaveFilePath, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Jpeg)
        End Select
    End Sub

End Module
