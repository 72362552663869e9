Public Class MainWindowTests
    <Fact>
    Sub StartOpensTheSavedListWithMissingFilesInRedAndTheSavedItemSelected()
        Dim folder As String = NewFolder()
        Dim red As String = MakeImage(folder, "red.png", Color.Red)
        Dim green As String = MakeImage(folder, "green.png", Color.Lime)
        Dim missing As String = Path.Combine(folder, "missing.png")
        Dim settings As New Options.Wallpaper
        settings("ImageIndex") = "2"

        Dim frm As frmMain = OpenMain(red, "", missing, green)

        Assert.Equal({red, missing, green}, ListTexts(frm))
        Assert.Equal(Color.Red, frm.livFiles.Items(1).ForeColor)
        Assert.Equal(-1, frm.livFiles.Items(1).Tag)
        Assert.True(frm.livFiles.Items(2).Selected)
        Assert.NotNull(frm.picLarge.Image)
        Assert.Equal(2, frm.PanThumbs.Controls.Count)
        Assert.Equal("文件数：3", StatusText(frm, "LIFileCounts"))
        Assert.Equal("当前文件：" & green, StatusText(frm, "LIStatus"))
    End Sub

    <Fact>
    Sub MinimizingHidesToTheTrayAndTheTrayMenuShowsTheWindow()
        Dim frm As frmMain = OpenMain(MakeImage(NewFolder(), "a.png", Color.Blue))
        frm.WindowState = FormWindowState.Minimized
        Pump(Function() Not frm.Visible)
        Assert.True(frm.NotifyIcon1.Visible)

        frm.mniShowMain.PerformClick()
        Assert.True(frm.Visible)
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
        Assert.False(frm.NotifyIcon1.Visible)
    End Sub
End Class
