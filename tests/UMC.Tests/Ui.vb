Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

' フォームは X の表示を共有するので、テストは一つずつ動かす
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>テストから画面を操作するための手助け</summary>
Module Ui

    ''' <summary>
    ''' 新しいスレッドで body を動かす（既定のフォームインスタンスはスレッドごとなので毎回新しい）。
    ''' 終わらないダイアログで CI が止まらないよう、時間を過ぎたら失敗にする。
    ''' </summary>
    Public Sub Run(ByVal body As Action, Optional ByVal seconds As Integer = 60)
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         ' Disposing every open form on the way out keeps one
                                         ' test's windows, including leftover dialogs, out of the
                                         ' next test's form scans.
                                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             f.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        ' STA is what Windows Forms and its common dialogs need; a background thread cannot keep
        ' the test process alive if it hangs past the timeout.
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(seconds * 1000) Then Throw New TimeoutException("画面の操作が終わらない")
        ' The body's exception is rethrown on the caller's thread with the stack trace from the
        ' worker, so xUnit reports the real failure.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' open の中で開くモーダルダイアログに、ユーザーと同じように answer で答える。
    ''' 答えの中の例外はダイアログを閉じてから投げ直す。
    ''' </summary>
    Public Sub Answer(ByVal open As Action, ByVal answer As Action(Of Form))
        ' Forms open before the call are remembered so the first visible newcomer found by a tick
        ' is taken as the dialog.
        Dim known As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim failure As Exception = Nothing
        ' A Windows Forms timer on this thread still ticks while open() sits in the dialog's modal
        ' message loop, which is how answer runs during ShowDialog.
        Using timer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not known.Contains(f))
                                       If dialog Is Nothing Then Return
                                       ' Stopping first means each Answer call answers once; if
                                       ' answer never closes the dialog, open never returns and
                                       ' Run's timeout fails the test.
                                       timer.Stop()
                                       Try
                                           answer(dialog)
                                       Catch ex As Exception
                                           failure = ex
                                           dialog.Close()
                                       End Try
                                   End Sub
            timer.Start()
            open()
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>保存ダイアログにファイル名を入れて「Save」を押す</summary>
    Public Function SaveAs(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   ' Relies on the save dialog's layout: the file name goes in the second ComboBox
                   ' found depth-first, and the button must read Save.
                   AllControls(dialog).OfType(Of ComboBox)().ElementAt(1).Text = path
                   AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>メッセージボックスの本文を読む（Mono の MessageBoxForm）</summary>
    Public Function MessageText(ByVal box As Form) As String
        ' Where the box lacks this private field, GetField gives Nothing and the GetValue call
        ' then throws.
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    Private Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>メッセージが処理されるよう、条件が満たされるか時間切れまで待つ</summary>
    Public Function WaitUntil(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim limit As DateTime = Now.AddSeconds(seconds)
        ' DoEvents lets timers, paints and dialogs on this thread run while waiting; the condition
        ' is checked once more after the loop so a late success still counts.
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

End Module
