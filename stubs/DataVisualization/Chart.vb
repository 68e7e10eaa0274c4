' Stand-in for the Windows Forms chart control (System.Windows.Forms.DataVisualization.Charting).
' Mono's copy of that library cannot create a Chart, and no package serves it for net48, so this
' plain renderer keeps only the members that UMC calls. It draws the first title, a legend line and
' each series (Line as a polyline, Area as a filled area) on the screen and into SaveImage's file;
' skins, gradients, palettes and axis labels are kept as values and not drawn.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum GradientStyle
        DiagonalLeft
    End Enum

    Public Enum BorderSkinStyle
        FrameTitle2
    End Enum

    Public Enum ChartColorPalette
        Pastel
    End Enum

    Public Enum Docking
        Top
    End Enum

    Public Enum ChartDashStyle
        Dot
        Solid
    End Enum

    Public Enum AxisEnabled
        [True]
    End Enum

    Public Enum SeriesChartType
        Line
        Area
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum ChartImageFormat
        Jpeg
        Bmp
        Png
    End Enum

    ''' <summary>要素の追加と削除でチャートを再描画させるコレクション</summary>
    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)

        Private ReadOnly owner As Control

        Friend Sub New(ByVal owner As Control)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If owner IsNot Nothing Then owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If owner IsNot Nothing Then owner.Invalidate()
        End Sub
    End Class

    Public Class BorderSkin
        Public Property BackColor As Color
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class LabelStyle
        Public Property ForeColor As Color
    End Class

    Public Class Grid
        Public Property LineColor As Color
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color
        Public Property LabelStyle As New LabelStyle
        Public Property MajorGrid As New Grid
        Public Property Enabled As AxisEnabled
        ''' <summary>NaN のときは系列の最大値まで</summary>
        Public Property Maximum As Double = Double.NaN
        ''' <summary>
        ''' Only stored: Draw puts no margin around the data whatever this holds, while the real
        ''' axis pads the ends of the range when it is True.
        ''' </summary>
        Public Property IsMarginVisible As Boolean = True
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color
        Public Property BackSecondaryColor As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer
        Public Property BorderDashStyle As ChartDashStyle
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public Property Docking As Docking
        Public Property BackColor As Color
    End Class

    Public Class Title
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Alignment As ContentAlignment
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
        Public Property ShadowColor As Color
        Public Property ShadowOffset As Integer
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Sub AddXY(ByVal xValue As Double, ByVal yValue As Double)
            Add(New DataPoint With {.XValue = xValue, .YValues = {yValue}})
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        ''' <summary>
        ''' Blue by default here; the real series starts as Color.Empty and takes a colour from the
        ''' chart's palette when drawn.
        ''' </summary>
        Public Property Color As Color = Color.Blue
        Public Property BorderWidth As Integer = 1
        Public Property ChartType As SeriesChartType
        Public Property YAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As ChartElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartElementCollection(Of Series)
        Public ReadOnly Property Titles As ChartElementCollection(Of Title)
        Public ReadOnly Property Legends As ChartElementCollection(Of Legend)
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property BackGradientStyle As GradientStyle
        Public Property BackSecondaryColor As Color
        Public Property BorderlineColor As Color
        Public Property Palette As ChartColorPalette

        Public Sub New()
            ChartAreas = New ChartElementCollection(Of ChartArea)(Me)
            Series = New ChartElementCollection(Of Series)(Me)
            Titles = New ChartElementCollection(Of Title)(Me)
            Legends = New ChartElementCollection(Of Legend)(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>画面と同じ絵を指定の形式でファイルに保存する</summary>
        Public Sub SaveImage(ByVal imageFileName As String, ByVal format As ChartImageFormat)
            Using bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                End Using
                Select Case format
                    Case ChartImageFormat.Bmp
                        bmp.Save(imageFileName, ImageFormat.Bmp)
                    Case ChartImageFormat.Png
                        bmp.Save(imageFileName, ImageFormat.Png)
                    Case Else
                        bmp.Save(imageFileName, ImageFormat.Jpeg)
                End Select
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Private Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.Clear(Color.White)
            Dim top As Single = bounds.Top + 4

            ' タイトル
            If Titles.Count > 0 Then
                Dim t As Title = Titles(0)
                Dim f As Font = If(t.Font, Font)
                Dim size As SizeF = g.MeasureString(t.Text, f)
                Using b As New SolidBrush(t.ForeColor)
                    g.DrawString(t.Text, f, b, bounds.Left + (bounds.Width - size.Width) / 2, top)
                End Using
                top += size.Height + 4
            End If

            ' 凡例（系列ごとに LegendText をその色で）
            Dim legendX As Single = bounds.Left + 8
            Dim lineHeight As Single = Font.GetHeight(g)
            ' Every series gets a legend entry and only LegendText is printed, even when Legends
            ' is empty or LegendText is blank; the real chart draws no legend without a Legend
            ' object and shows the series Name when LegendText is empty.
            For Each s As Series In Series
                Using b As New SolidBrush(Color.FromArgb(255, s.Color))
                    g.DrawString(s.LegendText, Font, b, legendX, top)
                End Using
                legendX += g.MeasureString(s.LegendText, Font).Width + 12
            Next
            top += lineHeight + 4

            Dim plot As New RectangleF(bounds.Left + 10, top, bounds.Width - 20, bounds.Bottom - top - 10)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            g.DrawRectangle(Pens.Gray, plot.X, plot.Y, plot.Width, plot.Height)

            ' X は全系列の点の範囲で、Y は系列の軸ごとに 0 から最大値まで
            Dim points = Series.SelectMany(Function(s) s.Points)
            If Not points.Any() Then Return
            Dim minX As Double = points.Min(Function(p) p.XValue)
            Dim spanX As Double = points.Max(Function(p) p.XValue) - minX
            If spanX <= 0 Then spanX = 1

            For Each s As Series In Series
                If s.Points.Count = 0 Then Continue For
                Dim maxY As Double = AxisMaximum(s.YAxisType)
                If Double.IsNaN(maxY) Then
                    maxY = Series.Where(Function(o) o.YAxisType = s.YAxisType).SelectMany(Function(o) o.Points).Max(Function(p) p.YValues(0))
                End If
                If maxY <= 0 Then maxY = 1

                Dim pts As PointF() = s.Points.Select(Function(p) New PointF(
                    CSng(plot.Left + (p.XValue - minX) / spanX * plot.Width),
                    CSng(plot.Bottom - Math.Min(p.YValues(0) / maxY, 1) * plot.Height))).ToArray()

                If s.ChartType = SeriesChartType.Area Then
                    Dim area As New List(Of PointF) From {New PointF(pts(0).X, plot.Bottom)}
                    area.AddRange(pts)
                    area.Add(New PointF(pts(pts.Length - 1).X, plot.Bottom))
                    Using b As New SolidBrush(s.Color)
                        g.FillPolygon(b, area.ToArray())
                    End Using
                ElseIf pts.Length = 1 Then
                    Using b As New SolidBrush(s.Color)
                        g.FillRectangle(b, pts(0).X - 2, pts(0).Y - 2, 4, 4)
                    End Using
                Else
                    Using p As New Pen(s.Color, s.BorderWidth)
                        g.DrawLines(p, pts)
                    End Using
                End If
            Next
        End Sub

        Private Function AxisMaximum(ByVal axisType As AxisType) As Double
            If ChartAreas.Count = 0 Then Return Double.NaN
            Return If(axisType = AxisType.Secondary, ChartAreas(0).AxisY2, ChartAreas(0).AxisY).Maximum
        End Function
    End Class

End Namespace
