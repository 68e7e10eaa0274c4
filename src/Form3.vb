''' <summary>
''' Licence entry dialog: loading shows the two values a key is issued against, OK stores the typed
''' text unchecked in My.Settings.AuthCheck, persists it, confirms with a message box and closes,
''' and Cancel closes without saving.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ライセンスキーはこのコンピュータ名と初回起動日に対して発行される
        TextBox1.Text = My.Computer.Name
        TextBox2.Text = My.Settings.FirstRun.ToString("yyyy/MM/dd HH:mm:ss")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' キーを保存する（確認は次回起動時の Form1_Load で行う）
        My.Settings.AuthCheck = TextBox3.Text
        My.Settings.Save()

        MsgBox("ライセンスキーを保存しました。次回起動時に確認します。", MsgBoxStyle.Information)

        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub
End Class
