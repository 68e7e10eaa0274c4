''' <summary>
''' Process picker for Form1: loading lists each running process name once in sorted order, OK
''' writes the selected name to Form1.ProcessNameString and closes, and Cancel, or OK with nothing
''' selected, closes leaving the name as it was.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 実行中のプロセス名（GetProcessesByName で使う名前）を重複なしで並べて表示
        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(Process.GetProcesses().Select(Function(p) p.ProcessName).Distinct().OrderBy(Function(n) n).ToArray())

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' 選択したプロセスを測定対象にする（未選択なら何も変えない）
        If ListBox1.SelectedItem IsNot Nothing Then
            Form1.ProcessNameString = ListBox1.SelectedItem
        End If

        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub
End Class
