''' <summary>
''' A settings dialog that reads Form1's Timer1.Interval, dataLenMax and two chart flags into two
''' combo boxes and two check boxes, and writes them back only when Button2 is clicked. On load the
''' window is clipped to an octagon, then SetInitial fills the controls while SetIniFlg is raised.
''' Choosing an interval in ComboBox1 refills ComboBox2 with a matching range of spans. SetTimer
''' turns the chosen interval and span into a timer interval in milliseconds and a sample count.
''' Pressing and dragging the left button anywhere on the form moves the window.
''' </summary>
Public Class Form4

    ''' <summary>
    ''' Client position where the left button went down; MouseMove measures drag distance from this
    ''' point.
    ''' </summary>
    Private mousePoint As Point

    ''' <summary>
    ''' True only while SetInitial runs, so Combo2_AddItem keeps ComboBox2's selection instead of
    ''' resetting it, letting SetInitial pick the span that matches the current data length.
    ''' </summary>
    Private SetIniFlg As Boolean = False

    Public Sub New()

        InitializeComponent()

        ' MouseDown is wired here while MouseMove uses Handles; dragging needs both handlers.
        AddHandler Me.MouseDown, AddressOf Form4_MouseDown

    End Sub

    Private Sub Form4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' 左ボタンを押した位置を覚えておき、MouseMove でその位置からの移動量だけフォームを動かす
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
        End If

    End Sub

    Private Sub Form4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Mouse coordinates are relative to the form, so the offset from the press point is
            ' the displacement. Pressing at X=50 and moving to X=57 shifts the form 7 pixels
            ' right, after which the cursor sits at X=50 again.
            Me.Left += (e.X - mousePoint.X)
            Me.Top += (e.Y - mousePoint.Y)
        End If

    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Eight points, two per corner, cut 20 pixels off each corner of the form's rectangle.
        Dim corners(7) As Point

        Dim regionPath As Drawing.Drawing2D.GraphicsPath

        corners(0) = New Point(0, 20)

        corners(1) = New Point(20, 0)

        corners(2) = New Point(Me.Width - 20, 0)

        corners(3) = New Point(Me.Width, 20)

        corners(4) = New Point(Me.Width, Me.Height - 20)

        corners(5) = New Point(Me.Width - 20, Me.Height)

        corners(6) = New Point(20, Me.Height)

        corners(7) = New Point(0, Me.Height - 20)

        regionPath = New Drawing.Drawing2D.GraphicsPath()

        ' A tension of 0.1 keeps the edges nearly straight with only slightly rounded joins, and
        ' the closed curve links point 7 back to point 0.
        regionPath.AddClosedCurve(corners, 0.1F)

        ' Only the area inside the path stays visible and receives mouse input.
        Me.Region = New Drawing.Region(regionPath)
        regionPath.Dispose()

        ' Runs after the region is set and fills the controls from Form1's current values.
        SetInitial()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Closes without calling SetTimer, so Form1's settings stay unchanged.
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Writes the choices to Form1 before the form closes.
        SetTimer()

        Me.Close()

    End Sub


    Private Sub SetInitial()

        SetIniFlg = True

        ' Indexes 0 to 8 follow the same order of intervals that SetTimer maps from ComboBox1's
        ' labels, and any other interval falls back to index 0. Changing the index raises
        ' ComboBox1_SelectedIndexChanged, which refills ComboBox2.
        Dim interval As Integer = Form1.Timer1.Interval

        If interval = 1000 Then
            ComboBox1.SelectedIndex = 0
        ElseIf interval = 10000 Then
            ComboBox1.SelectedIndex = 1
        ElseIf interval = 30000 Then
            ComboBox1.SelectedIndex = 2
        ElseIf interval = 60000 Then
            ComboBox1.SelectedIndex = 3
        ElseIf interval = 180000 Then
            ComboBox1.SelectedIndex = 4
        ElseIf interval = 300000 Then
            ComboBox1.SelectedIndex = 5
        ElseIf interval = 600000 Then
            ComboBox1.SelectedIndex = 6
        ElseIf interval = 1800000 Then
            ComboBox1.SelectedIndex = 7
        ElseIf interval = 3600000 Then
            ComboBox1.SelectedIndex = 8
        Else
            ComboBox1.SelectedIndex = 0
        End If

        ' The span equals samples times seconds per sample. For example, a dataLenMax of 360 at
        ' 10000 ms gives 3600 seconds, which selects "1時間"; a span not in the list selects the
        ' first entry.
        Dim spanSec As Double = Form1.dataLenMax * (Form1.Timer1.Interval / 1000)

        If spanSec = 60 Then
            ComboBox2.SelectedItem = "1分"
        ElseIf spanSec = 600 Then
            ComboBox2.SelectedItem = "10分"
        ElseIf spanSec = 1800 Then
            ComboBox2.SelectedItem = "30分"
        ElseIf spanSec = 3600 Then
            ComboBox2.SelectedItem = "1時間"
        ElseIf spanSec = 18000 Then
            ComboBox2.SelectedItem = "5時間"
        ElseIf spanSec = 86400 Then
            ComboBox2.SelectedItem = "24時間"
        ElseIf spanSec = 259200 Then
            ComboBox2.SelectedItem = "3日間"
        ElseIf spanSec = 604800 Then
            ComboBox2.SelectedItem = "7日間"
        ElseIf spanSec = 1209600 Then
            ComboBox2.SelectedItem = "14日間"
        ElseIf spanSec = 2419200 Then
            ComboBox2.SelectedItem = "28日間"
        ElseIf spanSec = 3456000 Then
            ComboBox2.SelectedItem = "40日間"
        ElseIf spanSec = 8640000 Then
            ComboBox2.SelectedItem = "100日間"
        ElseIf spanSec = 17280000 Then
            ComboBox2.SelectedItem = "200日間"
        ElseIf spanSec = 31536000 Then
            ComboBox2.SelectedItem = "365日間"
        Else
            ComboBox2.SelectedIndex = 0
        End If

        CheckBox2.Checked = Form1.Y1ChartFlg
        CheckBox3.Checked = Form1.Y2ChartFlg

        ' Lowered so that later user changes to ComboBox1 reset ComboBox2 to its first entry.
        SetIniFlg = False

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim Combo1Select As Object = ComboBox1.SelectedItem
        ' Longer intervals get lists of longer spans. For example, "5分", "10分" and "30分" all use
        ' list 3, which runs from "24時間" to "40日間".
        If Combo1Select = "1秒" Then
            Combo2_AddItem(0)
        ElseIf Combo1Select = "10秒" Then
            Combo2_AddItem(1)
        ElseIf Combo1Select = "30秒" Then
            Combo2_AddItem(1)
        ElseIf Combo1Select = "1分" Then
            Combo2_AddItem(2)
        ElseIf Combo1Select = "3分" Then
            Combo2_AddItem(2)
        ElseIf Combo1Select = "5分" Then
            Combo2_AddItem(3)
        ElseIf Combo1Select = "10分" Then
            Combo2_AddItem(3)
        ElseIf Combo1Select = "30分" Then
            Combo2_AddItem(3)
        ElseIf Combo1Select = "1時間" Then
            Combo2_AddItem(4)
        Else
            Combo2_AddItem(0)
        End If

    End Sub

    ''' <summary>
    ''' Clears ComboBox2 and then refills it, so entries never pile up. Lists 0 to 3 hold six spans
    ''' each and list 4 holds seven; any sw outside 0 to 4 gives the same list as 0.
    ''' </summary>
    Private Sub Combo2_AddItem(ByVal sw As Integer)

        With ComboBox2
            .Items.Clear()

            If sw = 0 Then
                .Items.Add("1分")
                .Items.Add("10分")
                .Items.Add("30分")
                .Items.Add("1時間")
                .Items.Add("5時間")
                .Items.Add("24時間")
            ElseIf sw = 1 Then
                .Items.Add("10分")
                .Items.Add("30分")
                .Items.Add("1時間")
                .Items.Add("5時間")
                .Items.Add("24時間")
                .Items.Add("3日間")
            ElseIf sw = 2 Then
                .Items.Add("1時間")
                .Items.Add("5時間")
                .Items.Add("24時間")
                .Items.Add("3日間")
                .Items.Add("7日間")
                .Items.Add("14日間")
            ElseIf sw = 3 Then
                .Items.Add("24時間")
                .Items.Add("3日間")
                .Items.Add("7日間")
                .Items.Add("14日間")
                .Items.Add("28日間")
                .Items.Add("40日間")
            ElseIf sw = 4 Then
                .Items.Add("7日間")
                .Items.Add("14日間")
                .Items.Add("28日間")
                .Items.Add("40日間")
                .Items.Add("100日間")
                .Items.Add("200日間")
                .Items.Add("365日間")
            Else
                .Items.Add("1分")
                .Items.Add("10分")
                .Items.Add("30分")
                .Items.Add("1時間")
                .Items.Add("5時間")
                .Items.Add("24時間")
            End If

            If SetIniFlg = False Then
                ' Outside SetInitial, this selects the shortest span in the new list.
                .SelectedIndex = 0
            End If
        End With

    End Sub

    Private Sub SetTimer()

        Dim spanSec As Long

        With Form1.Timer1

            Dim Combo1Select As Object = ComboBox1.SelectedItem

            ' The selected item is compared with ComboBox1's labels, and an unmatched item gives a
            ' 1000 ms interval.
            If Combo1Select = "1秒" Then
                .Interval = 1000
            ElseIf Combo1Select = "10秒" Then
                .Interval = 10000
            ElseIf Combo1Select = "30秒" Then
                .Interval = 30000
            ElseIf Combo1Select = "1分" Then
                .Interval = 60000
            ElseIf Combo1Select = "3分" Then
                .Interval = 180000
            ElseIf Combo1Select = "5分" Then
                .Interval = 300000
            ElseIf Combo1Select = "10分" Then
                .Interval = 600000
            ElseIf Combo1Select = "30分" Then
                .Interval = 1800000
            ElseIf Combo1Select = "1時間" Then
                .Interval = 3600000
            Else
                .Interval = 1000
            End If

            ' Each ComboBox2 label becomes a span in seconds, and an unmatched item gives 86400.
            Dim Combo2Select As Object = ComboBox2.SelectedItem

            If Combo2Select = "1分" Then
                spanSec = 60
            ElseIf Combo2Select = "10分" Then
                spanSec = 600
            ElseIf Combo2Select = "30分" Then
                spanSec = 60 * 30
            ElseIf Combo2Select = "1時間" Then
                spanSec = 3600
            ElseIf Combo2Select = "5時間" Then
                spanSec = 18000
            ElseIf Combo2Select = "24時間" Then
                spanSec = 86400
            ElseIf Combo2Select = "3日間" Then
                spanSec = 86400 * 3
            ElseIf Combo2Select = "7日間" Then
                spanSec = 86400 * 7
            ElseIf Combo2Select = "14日間" Then
                spanSec = 86400 * 14
            ElseIf Combo2Select = "28日間" Then
                spanSec = 86400 * 28
            ElseIf Combo2Select = "40日間" Then
                spanSec = 86400 * 40
            ElseIf Combo2Select = "100日間" Then
                spanSec = 86400 * 100
            ElseIf Combo2Select = "200日間" Then
                spanSec = 86400 * 200
            ElseIf Combo2Select = "365日間" Then
                spanSec = 86400 * 365
            Else
                spanSec = 86400
            End If

            ' Integer division of the span by the interval in whole seconds gives the number of
            ' samples. For example, "10秒" with "1時間" gives 3600 \ 10 = 360, and "1分" with "24時間"
            ' gives 86400 \ 60 = 1440.
            Form1.dataLenMax = spanSec \ Math.Round(.Interval / 1000)

            ' Prints the interval in seconds and the resulting sample count to the console.
            Console.WriteLine("Interval:{0}  Count:{1}", .Interval / 1000, Form1.dataLenMax)

            ' The check box states are copied back to Form1's chart flags.
            Form1.Y1ChartFlg = CheckBox2.Checked
            Form1.Y2ChartFlg = CheckBox3.Checked

        End With

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub
End Class
