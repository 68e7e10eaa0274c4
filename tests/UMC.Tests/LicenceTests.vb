''' <summary>
''' Checks the licence flow: Form3 shows the computer name and first-run time, saves whatever key is
''' typed, and at the next creation of Form1 neither a non-Base64 key nor a well-formed but
''' non-matching one leaves trial mode. The AuthCheck value from before the test is restored in
''' Finally.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub KeyIsSavedAndAWrongKeyLeavesTheTrialMode()
        Ui.Run(Sub()
                   Dim before As String = My.Settings.AuthCheck
                   Try
                       Dim f As Form1 = My.Forms.Form1
                       f.Show()
                       Dim firstRun As Date = My.Settings.FirstRun
                       Dim shownName As String = "", shownDate As String = ""
                       Ui.Answer(Sub() f.ライセンス認証ToolStripMenuItem.PerformClick(),
                                 Sub(dialog)
                                     Dim form3 As Form3 = DirectCast(dialog, Form3)
                                     shownName = form3.TextBox1.Text
                                     shownDate = form3.TextBox2.Text
                                     form3.TextBox3.Text = "not a key"
                                     ' OK in Form3 opens a message box of its own, so a nested
                                     ' Answer closes it while the outer answer is still running.
                                     Ui.Answer(Sub() form3.Button1.PerformClick(), Sub(box) box.Close())
                                 End Sub)

                       Assert.Equal(My.Computer.Name, shownName)
                       Assert.Equal(firstRun.ToString("yyyy/MM/dd HH:mm:ss"), shownDate)
                       ' Reload rereads the stored settings, proving the key was saved and not
                       ' just held in memory.
                       My.Settings.Reload()
                       Assert.Equal("not a key", My.Settings.AuthCheck)

                       ' 次の起動で、Base64 でないキーも一致しないキーも試用版のまま
                       For Each key As String In {"not a key", Convert.ToBase64String(New Byte(23) {})}
                           My.Settings.AuthCheck = key
                           My.Settings.Save()
                           ' Setting the default instance to Nothing disposes it, so the next
                           ' access builds a new Form1 whose Load checks the key again.
                           My.Forms.Form1 = Nothing
                           f = My.Forms.Form1
                           f.Show()
                           Assert.False(f.LicenseFlg)
                           Assert.Equal("UMC メモリ使用量測定 【試用版】", f.Text)
                           Assert.False(f.詳細設定ToolStripMenuItem.Available)
                           Assert.Equal(shownDate, My.Settings.FirstRun.ToString("yyyy/MM/dd HH:mm:ss"))
                       Next
                   Finally
                       My.Settings.AuthCheck = before
                       My.Settings.Save()
                   End Try
               End Sub)
    End Sub

End Class
