''' <summary>
''' Tests of timed wallpaper changing on a frmMain opened over a saved list and driven through its
''' toolbar. Settings are stored before the window opens. Results are read back from the wallpaper
''' bitmap in the temp folder, the desktop registry values and the stored settings. IntervalPasses
''' stands in for each interval, so every change happens at once and in step with the test.
''' </summary>
Public Class ChangingTests
    ''' <summary>
    ''' The colour of the bitmap that SetWallpaper saved for the desktop.
    ''' </summary>
    Function WallpaperColour() As Integer
        ' Reading the bytes into memory keeps the Bitmap from holding wallpaper.bmp open while
        ' later changes overwrite it; each test image is one colour, so any pixel gives it.
        Using bmp As New Bitmap(New MemoryStream(File.ReadAllBytes(Path.Combine(Path.GetTempPath(), "wallpaper.bmp"))))
            Return bmp.GetPixel(1, 1).ToArgb()
        End Using
    End Function

    ''' <summary>
    ''' The changing timer's interval has passed: it raises Tick as it does then.
    ''' </summary>
    Sub IntervalPasses(ByVal frm As frmMain)
        ' OnTick is protected, so reflection calls it; Tick then runs on this thread at once
        ' rather than after the interval.
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.TimerChangeWP, {EventArgs.Empty})
    End Sub

    <Fact>
    Sub StartSetsTheImagesInOrderWithTheStoredTypeAndWrapsUntilStop()
        Dim folder As String = NewFolder()
        Store("WallpaperType", "Tiled")
        Store("WallpaperChange", "In-order")
        Store("Interval", "2")
        Store("ImageIndex", "1")
        ' Stored index 1 makes b (Lime) the first wallpaper, then c, then a wrap back to a at
        ' index 0.
        Dim frm As frmMain = OpenMain(MakeImage(folder, "a.png", Color.Red), MakeImage(folder, "b.png", Color.Lime), MakeImage(folder, "c.png", Color.Blue))

        Click(frm, "BIStart")
        Assert.False(frm.Visible)
        Assert.Equal(Color.Lime.ToArgb(), WallpaperColour())
        Assert.Equal("1", Desktop("TileWallpaper"))
        Assert.Equal("1", Desktop("WallpaperStyle"))
        ' Interval 2 is taken as minutes: 2 × 60000 = 120000 ms.
        Assert.Equal(120000, frm.TimerChangeWP.Interval)
        Assert.True(frm.TimerChangeWP.Enabled)
        Assert.Equal("运行状态：正在运行...", StatusText(frm, "LIRunStatus"))
        Assert.False(ToolBar(frm, "BIAddFolder").Enabled)
        ' Real messages must be pumped for the remaining-time label to tick down to 119, one
        ' second under the 120 s interval.
        Pump(Function() StatusText(frm, "LIRemain") = "剩余：119 秒")

        IntervalPasses(frm)
        Assert.Equal(Color.Blue.ToArgb(), WallpaperColour())
        IntervalPasses(frm)
        Assert.Equal(Color.Red.ToArgb(), WallpaperColour())
        Assert.True(frm.livFiles.Items(0).Selected)
        Assert.Equal("0", Stored("ImageIndex"))

        ' The running window is hidden, so it is shown from the tray menu before Stop, as a user
        ' would.
        frm.mniShowMain.PerformClick()
        Click(frm, "BIStop")
        Assert.False(frm.TimerChangeWP.Enabled)
        Assert.False(frm.Timer1.Enabled)
        Assert.True(ToolBar(frm, "BIStart").Enabled)
        Assert.Equal("运行状态：已停止！", StatusText(frm, "LIRunStatus"))
    End Sub

    <Fact>
    Sub RandomOrderSetsEachImageOnceBeforeAnyRepeats()
        Dim folder As String = NewFolder()
        Store("WallpaperChange", "Random")
        Dim colours() As Color = {Color.Red, Color.Lime, Color.Blue, Color.Yellow}
        Dim frm As frmMain = OpenMain(colours.Select(Function(c) MakeImage(folder, c.Name & ".png", c)).ToArray())

        Dim seen As New List(Of Integer)
        Click(frm, "BIStart")
        seen.Add(WallpaperColour())
        For i As Integer = 1 To 7
            IntervalPasses(frm)
            seen.Add(WallpaperColour())
        Next

        Dim all As IEnumerable(Of Integer) = colours.Select(Function(c) c.ToArgb()).OrderBy(Function(c) c)
        ' Each sorted half must equal the four colours: no image repeats before all four are set,
        ' while the order within a round is not checked.
        Assert.Equal(all, seen.Take(4).OrderBy(Function(c) c))
        Assert.Equal(all, seen.Skip(4).OrderBy(Function(c) c))
        frm.mniShowMain.PerformClick()
        Click(frm, "BIStop")
    End Sub

    <Fact>
    Sub FilesThatCannotBeSetAreSkippedAndAListWithNoneLeftStopsChanging()
        Dim folder As String = NewFolder()
        Store("WallpaperChange", "In-order")
        Store("ImageIndex", "0")
        Dim first As String = MakeImage(folder, "a.png", Color.Red), gone As String = MakeImage(folder, "b.png", Color.Lime)
        Dim last As String = MakeImage(folder, "c.png", Color.Blue)
        ' Index 1 never existed and b is deleted after Start, so the tick from index 0 has to pass
        ' over 1 and 2, set c and store 3.
        Dim frm As frmMain = OpenMain(first, Path.Combine(folder, "missing.png"), gone, last)

        Click(frm, "BIStart")
        Assert.Equal(Color.Red.ToArgb(), WallpaperColour())
        File.Delete(gone)
        IntervalPasses(frm)
        Assert.Equal(Color.Blue.ToArgb(), WallpaperColour())
        Assert.Equal("3", Stored("ImageIndex"))

        File.Delete(first)
        File.Delete(last)
        ' xdotool is started before the tick so it is already waiting to answer the message box
        ' shown when no file in the list can be set.
        Dim user As Process = AnswerMessage()
        IntervalPasses(frm)
        user.WaitForExit()
        Assert.False(frm.TimerChangeWP.Enabled)
        Assert.True(ToolBar(frm, "BIStart").Enabled)
    End Sub

    <Fact>
    Sub AutoStartsChangingAtOnceWithNoWindowAndOtherArgumentsExit()
        Dim image As String = MakeImage(NewFolder(), "a.png", Color.Red)
        Store("ImageIndex", "0")
        SaveList(image)
        Dim program As Process = RunProgram("/auto")
        Dim line As Task(Of String) = program.StandardOutput.ReadLineAsync()
        Assert.True(line.Wait(30000))
        Assert.StartsWith("SystemParametersInfoA 20 ", line.Result)
        Assert.Equal(Color.Red.ToArgb(), WallpaperColour())
        ' xdotool search exits with 1 when no visible window matches, so /auto must open no main
        ' window.
        Dim search As Process = Xdo("search --onlyvisible --name ^WallpaperChanger")
        search.WaitForExit()
        Assert.Equal(1, search.ExitCode)
        program.Kill()

        SaveList()
        Dim empty As Process = RunProgram("/auto")
        AnswerMessage().WaitForExit()
        Assert.False(empty.HasExited)
        empty.Kill()

        ' Any other argument must end the program by itself.
        Assert.True(RunProgram("/other").WaitForExit(30000))
    End Sub
End Class
