Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Process name passed to GetProcessesByName; empty means no target, and Start then refuses to
    ''' run.
    ''' </summary>
    Public ProcessNameString As String = ""
    Public LicenseFlg As Boolean = False

    ''' <summary>
    ''' Parallel sample arrays indexed by sample number: working set, private bytes, timestamp and
    ''' the raw counter value shown as commit charge.
    ''' </summary>
    Dim data1(0) As Long
    Dim data2(0) As Long
    Dim data3(0) As DateTime
    Dim data4(0) As Long
    ''' <summary>
    ''' Number of samples taken in the current run, which is also the next index to write.
    ''' </summary>
    Dim dataLen As Integer = 0
    Public dataLenMax As Integer = 60   ' 最大60秒

    ''' <summary>
    ''' Y1ChartFlg gates the private-memory series and Y2ChartFlg the commit series; Y2ChartFlg is
    ''' also passed to every Add_Chart call.
    ''' </summary>
    Public Y1ChartFlg As Boolean = True
    Public Y2ChartFlg As Boolean = True



    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Mod_Chart.Create_Chart(Chart1)
        Chart1.Visible = False
        DataGridView1.Visible = False

        My.Settings.Reload()

        ' Comparing a Date to Nothing tests for the default Date value, so the current time is
        ' stored and saved only on the first run; the license check below must match this exact
        ' saved value.
        If My.Settings.FirstRun = Nothing Then
            My.Settings.FirstRun = Now
            My.Settings.Save()
        End If

        ' An empty AuthCheck skips the check entirely, leaving LicenseFlg False.
        If My.Settings.AuthCheck <> "" Then

            Try

                Dim nameLen As Byte
                Dim nowCompName As String
                Dim nowFirstRun As DateTime

                Dim base64str() As Byte
                Dim authStr() As Byte

                ' The decoded buffer holds a length byte, then the computer name, a 19-character
                ' date and a 15-character application name; e.g. for a name of 4 characters,
                ' authStr(0)=4, the name is at indexes 1–4, the date at 5–23 and the application
                ' name at 24–38.
                base64str = ByteToStrings.StringToBytes(My.Settings.AuthCheck)
                authStr = DES.DES_Dec(base64str, DES.desKey, 1)

                nameLen = My.Computer.Name.Length
                nowCompName = My.Computer.Name
                nowFirstRun = My.Settings.FirstRun

                If DES.enc.GetString(authStr, 1, authStr(0)) = nowCompName Then
                    Dim firstRunStr As String = DES.enc.GetString(authStr, authStr(0) + 1, 19)
                    Dim authDate As Date = CDate(firstRunStr)

                    ' All three parts must match (computer name, first-run time, application name)
                    ' before the licensed title and the 詳細設定 menu are enabled.
                    If authDate = nowFirstRun Then

                        Dim appname As String = DES.enc.GetString(authStr, authStr(0) + 20, 15)

                        If appname = "KSMemoryChecker" Then

                            LicenseFlg = True
                            Me.Text = "UMC メモリ使用量測定"
                            詳細設定ToolStripMenuItem.Visible = True
                        End If

                    End If

                End If

            Catch ex As Exception
                ' Any failure, such as a short buffer or an unparsable date, only leaves the form
                ' unlicensed.
                Console.WriteLine("ライセンス認証でエラーが発生")
            End Try

        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' プロセスメモリ取得＆グラフ表示処理
        MainSub()

    End Sub


    Private Sub MainSub()


        ' ReDim Preserve sizes each array to dataLen+1 so index dataLen is valid; after a restart
        ' sets dataLen to 0, this truncates to one element, so Max below only covers the current
        ' run.
        ReDim Preserve data1(dataLen)
        ReDim Preserve data2(dataLen)
        ReDim Preserve data3(dataLen)
        ReDim Preserve data4(dataLen)

        ' プロセスのメモリ取得
        Dim Process() As Process

        ' プロセスを取得する
        Process = System.Diagnostics.Process.GetProcessesByName(ProcessNameString)

        ' Only the first matching process is sampled; if none matches, the slot keeps its existing
        ' value (zero for a newly added element).
        If Process.Length > 0 Then
            '物理メモリを取得
            data1(dataLen) = Process(0).WorkingSet64
            '仮想メモリを取得
            data2(dataLen) = Process(0).PrivateMemorySize64

        End If

        '物理メモリ
        Mod_Chart.Add_Chart(Chart1, True, 2, data1, "物理メモリ使用量", True, 0, 0, Y2ChartFlg)
        '仮想メモリ
        If Y1ChartFlg Then
            Mod_Chart.Add_Chart(Chart1, False, 1, data2, "仮想メモリ使用量", True, 0, 0, Y2ChartFlg)
        End If


        ' 日付けをセット
        data3(dataLen) = Now

        ' The commit sample is stored before the maxima are computed, so the current sample counts
        ' toward the scale.
        data4(dataLen) = PerformanceCounter1.RawValue

        ' グラフのスケール値取得
        Dim Max1, Max2, Max3, Max4 As Long
        Max2 = data1.Max
        Max3 = data2.Max
        Max1 = data4.Max
        Max4 = My.Computer.Info.TotalPhysicalMemory

        'コミットチャージ
        If Y2ChartFlg Then
            ' Both limits are in MiB with 10% headroom; e.g. a largest working set of 200 MiB and
            ' private bytes of 300 MiB give 330, while a commit peak of 4096 MiB against 8192 MiB
            ' of physical memory gives 8192, because total memory wins when larger.
            Mod_Chart.Add_Chart(Chart1, False, 10, data4, "ｺﾐｯﾄﾁｬｰｼﾞ", False, Math.Max(Max2, Max3) * 1.1 / 1024 / 1024, {Max1 * 1.1, Max4}.Max / 1024 / 1024, Y2ChartFlg)
        End If


        ' Incremented only after all four arrays are written, so dataLen-1 below is the index just
        ' filled.
        dataLen += 1


        ' データリスト表示
        DataGridView_Add(dataLen - 1, data1(dataLen - 1), data2(dataLen - 1), data4(dataLen - 1))

        ' The immediate call from Start counts as a sample, so a run ends after exactly dataLenMax
        ' samples.
        If dataLen >= dataLenMax Then
            ' 終了処理
            MenuEnable(True)
            Timer1.Stop()
        End If

    End Sub

    Private Sub グラフをファイルに保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles グラフをファイルに保存ToolStripMenuItem.Click

        ' ローカルのグラフを画像で保存
        SaveImageSub()

    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub 対象のプロセスを指定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 対象のプロセスを指定ToolStripMenuItem.Click

        ' ProcessNameString is public, so the dialog can set it; a non-empty name afterwards
        ' resets the title, row count and sample count, while the arrays are truncated on the next
        ' MainSub.
        Form2.ShowDialog()

        If ProcessNameString <> "" Then
            ' データをクリアする
            Mod_Chart.Title_Change(Chart1, 0, "メモリ使用量測定　[" + ProcessNameString + "]")
            Chart1.Visible = True
            DataGridView1.Visible = True
            dataLen = 0
            DataGridView1.RowCount = 0
        End If

    End Sub

    ''' <summary>
    ''' MainSub runs once before the timer starts, so the first sample appears without waiting one
    ''' timer interval.
    ''' </summary>
    Private Sub 開始ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開始ToolStripMenuItem.Click

        If ProcessNameString <> "" Then

            Chart1.Visible = True
            DataGridView1.Visible = True

            'データをクリアする
            dataLen = 0
            DataGridView1.RowCount = 0
            MenuEnable(False)

            ' メインの処理
            MainSub()

            ' タイマー開始
            Timer1.Start()

        Else

            ' プロセス未選択
            MsgBox("プロセスを指定してください", MsgBoxStyle.Information)

        End If

    End Sub

    Private Sub 停止ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停止ToolStripMenuItem.Click

        ' タイマー終了
        Timer1.Stop()
        MenuEnable(True)

    End Sub

    ''' <summary>
    ''' sw True is the idle state: Start and the file menus are enabled and Stop disabled; False is
    ''' the measuring state, marked by a pink menu bar.
    ''' </summary>
    Private Sub MenuEnable(ByVal sw As Boolean)

        ' メニューの処理選択
        開始ToolStripMenuItem.Enabled = sw
        停止ToolStripMenuItem.Enabled = Not sw
        対象のプロセスを指定ToolStripMenuItem.Enabled = sw
        名前を付けて画像を保存ToolStripMenuItem.Enabled = sw
        データをファイルに保存ToolStripMenuItem.Enabled = sw
        DetaToolStripMenuItem.Enabled = sw
        グラフをファイルに保存ToolStripMenuItem.Enabled = sw
        詳細設定ToolStripMenuItem.Enabled = sw

        If sw = False Then
            MenuStrip1.BackColor = Color.Pink
        Else
            MenuStrip1.BackColor = Color.LightBlue
        End If

    End Sub

    Private Sub 名前を付けて画像を保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて画像を保存ToolStripMenuItem.Click

        ' ローカルのグラフを画像で保存
        SaveImageSub()

    End Sub


    Private Sub SaveImageSub()

        SaveFileDialog1.FileName = ""

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            Dim fileExtension As String = Path.GetExtension(SaveFileDialog1.FileName)

            ' The comparison is case-sensitive, so ".PNG" or any unknown extension uses the same
            ' format code as ".jpg".
            If fileExtension = ".jpg" Then
                Mod_Chart.SaveImage_Chart(Chart1, SaveFileDialog1.FileName, 0)
            ElseIf fileExtension = ".bmp" Then
                Mod_Chart.SaveImage_Chart(Chart1, SaveFileDialog1.FileName, 1)
            ElseIf fileExtension = ".png" Then
                Mod_Chart.SaveImage_Chart(Chart1, SaveFileDialog1.FileName, 2)
            Else
                Mod_Chart.SaveImage_Chart(Chart1, SaveFileDialog1.FileName, 0)
            End If

        End If

    End Sub

    Private Sub DataGridView_Add(ByVal Num As Integer, ByVal Physical As Long, ByVal Virtual As Long, ByVal Commit As Long)

        With DataGridView1

            ' At most 50 rows are kept, with the oldest removed first; the No column keeps the
            ' sample index, so after trimming the first row may read 10, not 0.
            If .RowCount > 49 Then
                .Rows.RemoveAt(0)
            End If

            .RowCount += 1

            .Item(0, .RowCount - 1).Value = Num
            .Item(1, .RowCount - 1).Value = Now.ToString("yyyy/MM/dd HH:mm:ss")
            ' Long divided with / gives a Double; e.g. 104857600 bytes shows as "100.0M
            ' (102400.0K)".
            .Item(2, .RowCount - 1).Value = (Physical / 1024 / 1024).ToString("0.0") + "M (" + (Physical / 1024).ToString("0.0") + "K)"
            .Item(3, .RowCount - 1).Value = (Virtual / 1024 / 1024).ToString("0.0") + "M (" + (Virtual / 1024).ToString("0.0") + "K)"
            .Item(4, .RowCount - 1).Value = (Commit / 1024 / 1024).ToString("0.0") + "M (" + (Commit / 1024).ToString("0.0") + "K)"

            ' Scrolls so the newest row stays visible.
            .FirstDisplayedScrollingRowIndex = .RowCount - 1
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        End With

    End Sub


    Private Sub データをファイルに保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データをファイルに保存ToolStripMenuItem.Click

        SaveFileDatas()

    End Sub

    Private Sub DetaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetaToolStripMenuItem.Click

        SaveFileDatas()

    End Sub

    Private Sub SaveFileDatas()

        Dim i As Integer

        If ProcessNameString <> "" Then

            With SaveFileDialog2

                .FileName = ""
                .Filter = "テキストファイル|*.txt|CSVファイル|*.csv"

                If .ShowDialog = DialogResult.OK Then

                    ' データをファイルに保存
                    Console.WriteLine(Path.GetExtension(.FileName))

                    Dim fileDatas As String = ""

                    ' Case-sensitive: only an exact ".csv" gets the comma layout, and every other
                    ' extension gets the padded text layout.
                    Select Case Path.GetExtension(.FileName)

                        Case ".txt"

                            fileDatas = ProcessNameString + vbNewLine
                            fileDatas += "No    | 日時                | 物理メモリ使用量（byte）  | 仮想メモリ使用量（byte）  | コミットチャージ（byte）" + vbNewLine
                            fileDatas += "-------------------------------------------------------------------------------------------------------------" + vbNewLine
                            ' Exports every sample in the arrays, not just the 50 grid rows; with
                            ' dataLen 0 only the headers are written.
                            For i = 0 To dataLen - 1

                                ' Pad widths of 5 and 25 line the values up under the header
                                ' columns.
                                fileDatas += i.ToString.PadLeft(5, " ") + " | "
                                fileDatas += data3(i).ToString("yyyy/MM/dd HH:mm:ss") + " | "
                                fileDatas += data1(i).ToString.PadLeft(25, " ") + " | "
                                fileDatas += data2(i).ToString.PadLeft(25, " ") + " | "
                                fileDatas += data4(i).ToString.PadLeft(25, " ")
                                fileDatas += vbNewLine

                            Next

                        Case ".csv"

                            ' Every CSV line, including the header, ends with a trailing comma.
                            fileDatas = ProcessNameString + "," + vbNewLine
                            fileDatas += "No,日時,物理メモリ使用量（byte）,仮想メモリ使用量（byte）,コミットチャージ（byte）,"
                            fileDatas += vbNewLine
                            For i = 0 To dataLen - 1
                                fileDatas += i.ToString + ","
                                fileDatas += data3(i).ToString("yyyy/MM/dd HH:mm:ss") + ","
                                fileDatas += data1(i).ToString + ","
                                fileDatas += data2(i).ToString + ","
                                fileDatas += data4(i).ToString + ","
                                fileDatas += vbNewLine

                            Next

                        Case Else

                            fileDatas = ProcessNameString + vbNewLine
                            fileDatas += "No    | 日時                | 物理メモリ使用量（byte）  | 仮想メモリ使用量（byte）  | コミットチャージ（byte）" + vbNewLine
                            fileDatas += "-------------------------------------------------------------------------------------------------------------" + vbNewLine
                            For i = 0 To dataLen - 1

                                fileDatas += i.ToString.PadLeft(5, " ") + " | "
                                fileDatas += data3(i).ToString("yyyy/MM/dd HH:mm:ss") + " | "
                                fileDatas += data1(i).ToString.PadLeft(25, " ") + " | "
                                fileDatas += data2(i).ToString.PadLeft(25, " ") + " | "
                                fileDatas += data4(i).ToString.PadLeft(25, " ")
                                fileDatas += vbNewLine

                            Next

                    End Select

                    ' Output mode overwrites an existing file; PrintLine adds one more newline
                    ' after the whole text.
                    FileOpen(1, .FileName, OpenMode.Output)
                    PrintLine(1, fileDatas)
                    FileClose(1)
                End If
            End With
        End If
    End Sub

    Private Sub ライセンス認証ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライセンス認証ToolStripMenuItem.Click

        ' Once licensed, the license dialog is not shown again.
        If Not LicenseFlg Then
            Form3.ShowDialog()
        Else
            MsgBox("ライセンス認証は完了しています")

        End If

    End Sub

    Private Sub 詳細設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細設定ToolStripMenuItem.Click

        Form4.ShowDialog()

    End Sub
End Class
