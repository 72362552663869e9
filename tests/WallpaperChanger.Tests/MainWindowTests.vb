''' <summary>
''' Tests of the main window's own behaviour: loading the saved list, previews and thumbnails, tray
''' hiding, thumbnail layout, exit and the frmInit window. Most open a frmMain in this process with
''' OpenMain. ExitWritesTheListBackAndEndsTheProgram instead runs the program in its own process and
''' clicks it with xdotool at a spot found from a twin window built here.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Sub StartOpensTheSavedListWithMissingFilesInRedAndTheSavedItemSelected()
        Dim folder As String = NewFolder()
        Dim red As String = MakeImage(folder, "red.png", Color.Red)
        Dim green As String = MakeImage(folder, "green.png", Color.Lime)
        Dim missing As String = Path.Combine(folder, "missing.png")
        Store("ImageIndex", "2")

        ' The blank line is dropped, so stored index 2 selects green, the third item after red and
        ' missing.
        Dim frm As frmMain = OpenMain(red, "", missing, green)

        Assert.Equal({red, missing, green}, ListTexts(frm))
        Assert.Equal(Color.Red, frm.livFiles.Items(1).ForeColor)
        ' A missing file shows in red, gets Tag -1 and no thumbnail, which gives two thumbnails
        ' for three items.
        Assert.Equal(-1, frm.livFiles.Items(1).Tag)
        Assert.True(frm.livFiles.Items(2).Selected)
        Assert.NotNull(frm.picLarge.Image)
        Assert.Equal(2, frm.PanThumbs.Controls.Count)
        Assert.Equal("文件数：3", StatusText(frm, "LIFileCounts"))
        Assert.Equal("当前文件：" & green, StatusText(frm, "LIStatus"))
        Assert.True(ToolBar(frm, "BIStart").Enabled)
    End Sub

    <Fact>
    Sub AnEmptyListLeavesStartAndDeleteDisabled()
        Dim frm As frmMain = OpenMain()
        Assert.False(ToolBar(frm, "BIStart").Enabled)
        Assert.False(ToolBar(frm, "BIDelete").Enabled)
        Assert.False(ToolBar(frm, "BIDeleteAll").Enabled)
        Assert.True(ToolBar(frm, "BIAdd").Enabled)
        Assert.Equal("当前文件：无", StatusText(frm, "LIStatus"))
    End Sub

    <Fact>
    Sub SelectingAnItemPreviewsItAndChecksItsThumbnailOrMarksAnUnreadableFile()
        Dim folder As String = NewFolder()
        Dim broken As String = Path.Combine(folder, "broken.png")
        File.WriteAllText(broken, "not an image")
        Dim frm As frmMain = OpenMain(MakeImage(folder, "a.png", Color.Red), MakeImage(folder, "b.png", Color.Blue), broken)

        frm.livFiles.Items(1).Selected = True
        Application.DoEvents()
        ' The thumbnail whose Tag matches the selected item's index 1 must be checked and
        ' highlighted.
        Dim thumb As RadioButton = frm.PanThumbs.Controls.Cast(Of RadioButton).Single(Function(rb) rb.Tag = 1)
        Assert.True(thumb.Checked)
        Assert.Equal(SystemColors.Highlight, thumb.BackColor)
        Assert.Equal(Color.Blue.ToArgb(), CType(frm.picLarge.Image, Bitmap).GetPixel(1, 1).ToArgb())
        Assert.Equal("当前文件是否有效：有效！", StatusText(frm, "LIValid"))

        frm.livFiles.Items(2).Selected = True
        Application.DoEvents()
        ' broken.png holds text, so it counts as an unreadable file even though it exists.
        Assert.Equal(Color.Red, frm.livFiles.Items(2).ForeColor)
        Assert.True(frm.lblFileInvalid.Visible)
        Assert.Equal("当前文件是否有效：无效！", StatusText(frm, "LIValid"))
        Assert.Equal("当前文件：" & broken, StatusText(frm, "LIStatus"))
    End Sub

    <Fact>
    Sub ClickingAThumbnailSelectsItsItem()
        Dim folder As String = NewFolder()
        Dim frm As frmMain = OpenMain(MakeImage(folder, "a.png", Color.Red), MakeImage(folder, "b.png", Color.Blue))
        Dim spot As Point = frm.PanThumbs.Controls(1).PointToScreen(New Point(32, 32))

        ' This is a real click through xdotool, so the selection must be awaited by pumping
        ' messages.
        Xdo("mousemove " & spot.X & " " & spot.Y & " click 1").WaitForExit()
        Pump(Function() frm.livFiles.Items(1).Selected)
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

    <Fact>
    Sub ANarrowerPanelReflowsTheThumbnails()
        Dim folder As String = NewFolder()
        Dim frm As frmMain = OpenMain(MakeImage(folder, "a.png", Color.Red), MakeImage(folder, "b.png", Color.Lime), MakeImage(folder, "c.png", Color.Blue))
        Assert.Equal(frm.PanThumbs.Controls(0).Top, frm.PanThumbs.Controls(2).Top)

        ' Shrinking the form by the panel's width less 160 narrows the panel to about 160 px.
        frm.Width -= frm.PanThumbs.Width - 160
        Pump(Function() frm.PanThumbs.Width < 207)
        ' In the narrow panel the second thumbnail stays on the first row at x 74 (5 + 69), and
        ' the third wraps to x 5 on a row 69 px lower.
        Assert.Equal(New Point(74, 5), frm.PanThumbs.Controls(1).Location)
        Assert.Equal(New Point(5, 74), frm.PanThumbs.Controls(2).Location)
    End Sub

    <Fact>
    Sub ExitWritesTheListBackAndEndsTheProgram()
        Dim folder As String = NewFolder()
        Dim a As String = MakeImage(folder, "a.png", Color.Red), b As String = MakeImage(folder, "b.png", Color.Blue)
        SaveList(a, "", b)
        Dim program As Process = RunProgram("")
        Dim window As String = WaitForMainWindow()

        Dim twin As New frmMain
        ' Its bars are built on first use, as the window's Load uses them; laid out, they match the other process's.
        Call twin.DotNetBarManager1.GetItem("BIExit")
        twin.PerformLayout()
        Dim button As Rectangle = ToolBar(twin, "BIExit").Bounds
        ' The click lands 5 px inside the Exit button, in the other process's window coordinates.
        Xdo("mousemove --window " & window & " " & (button.X + 5) & " " & (button.Y + 5) & " click 1").WaitForExit()

        Assert.True(program.WaitForExit(20000))
        ' The list written back holds only a and b, without the blank line.
        Assert.Equal({a, b}, File.ReadAllLines(ListFile))
    End Sub

    <Fact>
    Sub FrmInitMakesTheThumbnailsOfTheListAndClosesItself()
        Dim folder As String = NewFolder()
        Dim frm As frmMain = OpenMain(MakeImage(folder, "a.png", Color.Red), MakeImage(folder, "b.png", Color.Blue))
        ' Clearing the thumbnails lets the test see frmInit make them again for the form set in
        ' objFrmmain.
        frm.PanThumbs.Controls.Clear()
        frmInit.objFrmmain = frm

        Dim init As New frmInit
        init.Show()
        ' frmInit is expected to dispose itself when done.
        Pump(Function() init.IsDisposed)
        Assert.Equal(2, frm.PanThumbs.Controls.Count)
    End Sub
End Class
