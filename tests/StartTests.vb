''' <summary>
''' Tests of the first start and of the licence key dialog, each run against a fresh data folder.
''' They check the trial key file, what the dialog writes and that Module1.checker refuses keys that
''' are not valid.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartOpensMainInsideStartFormAndWritesATrialLicenceThatCheckerRefuses()
        Ui.Run(Sub()
                   Ui.FreshStart()
                   Assert.Same(Forms.StartForm, Forms.Main.MdiParent)
                   Assert.True(Forms.Main.Visible)
                   Assert.Matches("^Версия \d+\.\d+", Forms.Main.LabelVerInfo.Text)
                   Dim key = IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key")
                   Assert.Equal(key, Forms.StartForm.lsvres)
                   ' The trial key written on first start is loaded into lsvres and refused, with
                   ' no message box shown.
                   Assert.False(Module1.checker(key))
                   Assert.Empty(Ui.Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeyDialogWritesOnlyAnAcceptedKeyAndCheckerStillRefusesAnInvalidOne()
        Ui.Run(Sub()
                   Ui.FreshStart()
                   Dim trial = IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key")
                   Dim dialog = Forms.lsvInternet_activity
                   dialog.Show(Forms.StartForm)
                   Assert.Equal(Module1.rotor(Forms.StartForm.Label007.Text), dialog.TextBox1.Text)

                   ' An empty key brings a message answered OK; the file keeps the trial key and
                   ' the dialog stays open.
                   Ui.Answer("OK")
                   Ui.Click(dialog.Button1)
                   Assert.Equal(trial, IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key"))
                   Assert.True(dialog.Visible)

                   ' The key is trimmed before it is written, then read back into lsvres.
                   dialog.TextBox2.Text = " 0123456789ABCDEF "
                   Ui.Click(dialog.Button1)
                   Assert.Equal("0123456789ABCDEF", IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key"))
                   Assert.Equal("0123456789ABCDEF", Forms.StartForm.lsvres)
                   Assert.False(dialog.Visible)

                   ' checker shows a message for this key, so OK is queued first, which makes two
                   ' message boxes in all.
                   Ui.Answer("OK")
                   Assert.False(Module1.checker(Forms.StartForm.lsvres))
                   Assert.Equal(2, Ui.Seen.Count)
               End Sub)
    End Sub
End Class
