''' <summary>
''' Tests of Main as shown inside StartForm. They check that its tiles open the coefficient and
''' manual forms as MDI children, that the new-version notice follows the downloaded text in
''' StartForm.sourcestring, and that the tile panel stays centred.
''' </summary>
Public Class MainTests
    <Fact>
    Public Sub CoefficientAndManualTilesOpenTheirFormsInsideStartForm()
        Ui.Run(Sub()
                   Ui.FreshStart()
                   Ui.Click(Forms.Main.Label6)
                   Assert.Same(Forms.StartForm, Forms.KoeffSovm_Activity.MdiParent)
                   Assert.True(Forms.KoeffSovm_Activity.Visible)
                   Assert.Contains("коэффициент", Forms.KoeffSovm_Activity.RichTextBox1.Text)
                   Ui.Click(Forms.Main.pUserManual)
                   Assert.Same(Forms.StartForm, Forms.Help_Activity.MdiParent)
                   Assert.Same(Forms.Help_Activity, Forms.StartForm.ActiveMdiChild)
                   Assert.Contains("ТЕСТОВЫЙ", Forms.Help_Activity.RichTextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewVersionNoticeShowsOnlyWhenTheDownloadedInfoNamesAnotherVersion()
        Ui.Run(Sub()
                   Ui.FreshStart()
                   Dim main = Forms.Main
                   Dim thisVersion = main.LabelVerInfo.Text.Replace("Версия ", "")
                   ' Neither an empty download nor one naming this same version shows Label9.
                   ' OnShown is raised again after each change because the check runs there.
                   For Each info In {"", "<p>Версия " & thisVersion & "</p>"}
                       Forms.StartForm.sourcestring = info
                       Ui.Raise(main, "OnShown", EventArgs.Empty)
                       Assert.False(main.Label9.Visible)
                   Next
                   Forms.StartForm.sourcestring = "<p>Версия 99.0.0</p>"
                   Ui.Raise(main, "OnShown", EventArgs.Empty)
                   Assert.True(main.Label9.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PanelStaysCentredAfterAResize()
        Ui.Run(Sub()
                   Ui.FreshStart()
                   Dim main = Forms.Main
                   For Each width In {1000, 1200}
                       main.WindowState = FormWindowState.Normal
                       main.Width = width
                       Ui.Pump()
                       ' The panel must be centred within a pixel, so 2 × Left + panel width −
                       ' client width lies in −1…1; a 600-wide panel at Left 200 in a 1000-wide
                       ' client gives 0. The version label sits just below the panel, aligned with
                       ' its left edge.
                       Assert.InRange(main.StartPanel.Left * 2 + main.StartPanel.Width - main.ClientSize.Width, -1, 1)
                       Assert.Equal(main.StartPanel.Left, main.LabelVerInfo.Left)
                       Assert.Equal(main.StartPanel.Top + main.StartPanel.Height, main.LabelVerInfo.Top)
                   Next
               End Sub)
    End Sub
End Class
