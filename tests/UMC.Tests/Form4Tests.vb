Imports System.Reflection

Public Class Form4Tests

    <Fact>
    Public Sub Settings_ShowCurrentValuesOkWritesThemCancelKeepsThem()
        Ui.Run(Sub()
                   Dim main As Form1 = My.Forms.Form1
                   Dim f As Form4 = My.Forms.Form4
                   f.Show()
                   ' A new Form4 shows the current settings, here the defaults of 1 second, 1
                   ' minute and both check boxes ticked.
                   Assert.Equal("1秒", f.ComboBox1.SelectedItem)
                   Assert.Equal("1分", f.ComboBox2.SelectedItem)
                   Assert.True(f.CheckBox2.Checked And f.CheckBox3.Checked)

                   ' 間隔を選ぶと期間の一覧が作り直される
                   f.ComboBox1.SelectedItem = "10秒"
                   ' Each interval offers its own list of periods and selects the first.
                   Assert.Equal({"10分", "30分", "1時間", "5時間", "24時間", "3日間"}, f.ComboBox2.Items.Cast(Of String)())
                   Assert.Equal("10分", f.ComboBox2.SelectedItem)
                   f.ComboBox2.SelectedItem = "1時間"
                   f.CheckBox3.Checked = False
                   ' Button2 applies: 10 seconds becomes Timer1.Interval 10000 ms, and 1 hour at
                   ' that interval is 3600 / 10 = 360 samples for dataLenMax.
                   f.Button2.PerformClick()

                   Assert.Equal(10000, main.Timer1.Interval)
                   Assert.Equal(360, main.dataLenMax)
                   ' CheckBox2 drives Y1ChartFlg and CheckBox3 drives Y2ChartFlg.
                   Assert.True(main.Y1ChartFlg)
                   Assert.False(main.Y2ChartFlg)

                   ' 開き直すと今の設定を表示し、キャンセルは何も変えない
                   f = My.Forms.Form4
                   f.Show()
                   Assert.Equal("10秒", f.ComboBox1.SelectedItem)
                   Assert.Equal("1時間", f.ComboBox2.SelectedItem)
                   Assert.False(f.CheckBox3.Checked)
                   f.ComboBox1.SelectedItem = "1分"
                   f.CheckBox2.Checked = False
                   ' Button1 closes without applying, so the changed interval and check box leave
                   ' Form1 untouched.
                   f.Button1.PerformClick()

                   Assert.Equal(10000, main.Timer1.Interval)
                   Assert.Equal(360, main.dataLenMax)
                   Assert.True(main.Y1ChartFlg)
               End Sub)
    End Sub

    <Fact>
    Public Sub Dragging_WithTheLeftButtonMovesTheWindow()
        Ui.Run(Sub()
                   Dim f As Form4 = My.Forms.Form4
                   f.Show()
                   Dim start As Point = f.Location
                   ' OnMouseDown and OnMouseMove are protected, so reflection raises them as a
                   ' left-button drag would.
                   Dim raise = Sub(name As String, x As Integer, y As Integer)
                                   GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                               End Sub
                   raise("OnMouseDown", 10, 10)
                   raise("OnMouseMove", 30, 25)

                   ' Dragging from (10, 10) to (30, 25) moves the window by the same (20, 15).
                   Assert.Equal(New Point(start.X + 20, start.Y + 15), f.Location)
               End Sub)
    End Sub

End Class
