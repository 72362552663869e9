''' <summary>
''' Tests of building and trimming the image list: adding picked files and whole folders, deleting
''' by toolbar and by the thumbnail menu, and a second running copy. System dialogs are answered by
''' xdotool processes started before the click that opens them, since the click blocks in the modal
''' dialog until they act. Item Tags are expected to number only existing files, with -1 for a
''' missing one, and thumbnails keep their file's Tag.
''' </summary>
Public Class ListTests
    ' File access as another user than root (this thread only), and file modes.
    Private Declare Function setfsuid Lib "libc" (ByVal fsuid As Integer) As Integer
    Private Declare Function chmod Lib "libc" (ByVal path As String, ByVal mode As Integer) As Integer

    <Fact>
    Sub AddFilesJoinsThePickedFilesWithTagsThatGoOn()
        Dim folder As String = NewFolder()
        Dim first As String = MakeImage(folder, "first.png", Color.Red)
        Dim a As String = MakeImage(folder, "a.png", Color.Lime), b As String = MakeImage(folder, "b.png", Color.Blue)
        Dim frm As frmMain = OpenMain(first)

        ' xdotool waits for the Open dialog and types both paths into it, each in double quotes.
        Dim user As Process = Xdo("search --sync --onlyvisible --name ^Open$ type --delay 10 '""" & a & """ """ & b & """'")
        ' Return is pressed from a timer, whose Tick runs in the dialog's message loop, only after
        ' the typing process has ended.
        Dim enter As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler enter.Tick, Sub()
                                   If Not user.HasExited Then Exit Sub
                                   enter.Dispose()
                                   Xdo("key Return")
                               End Sub
        Click(frm, "BIAdd")

        Assert.Equal({first, a, b}, ListTexts(frm))
        ' The new items continue the Tag count after first's 0.
        Assert.Equal({0, 1, 2}, frm.livFiles.Items.Cast(Of ListViewItem).Select(Function(item) CInt(item.Tag)))
        Assert.True(frm.livFiles.Items(0).Selected)
        Assert.Equal(3, frm.PanThumbs.Controls.Count)
    End Sub

    <Fact>
    Sub AddFolderTakesTheImagesOfItsSubfoldersInAnyCaseOfExtension()
        Dim folder As String = NewFolder()
        Dim first As String = MakeImage(NewFolder(), "first.png", Color.Red)
        Dim images() As String = {MakeImage(folder, "a.JPG", Color.Lime), MakeImage(folder, "sub/b.png", Color.Blue),
            MakeImage(folder, "sub/deeper/c.Jpeg", Color.Yellow), MakeImage(folder, "d.GIF", Color.Gray), MakeImage(folder, "e.bmp", Color.Pink)}
        ' A non-image file in a subfolder must not be added.
        File.WriteAllText(Path.Combine(folder, "sub/notes.txt"), "not an image")
        Dim frm As frmMain = OpenMain(first, Path.Combine(folder, "missing.png"))
        frm.FolderBrowserDialog1.SelectedPath = folder

        Dim user As Process = Xdo("search --sync --onlyvisible --name ^OK$ mousemove --window %1 10 10 click 1")
        Click(frm, "BIAddFolder")
        user.WaitForExit()

        Assert.Equal(first, frm.livFiles.Items(0).Text)
        Assert.Equal(images.OrderBy(Function(f) f), ListTexts(frm).Skip(2).OrderBy(Function(f) f))
        ' missing keeps -1 and the five found images take 1 to 5 after first's 0; the images are
        ' compared sorted, so their order is not checked.
        Assert.Equal({0, -1, 1, 2, 3, 4, 5}, frm.livFiles.Items.Cast(Of ListViewItem).Select(Function(item) CInt(item.Tag)))
        Assert.Equal(6, frm.PanThumbs.Controls.Count)
    End Sub

    <Fact>
    Sub AddFolderWithASubfolderTheUserCannotReadTellsThatAndKeepsTheWindowWorking()
        Dim folder As String = NewFolder()
        MakeImage(folder, "a.png", Color.Red)
        Directory.CreateDirectory(Path.Combine(folder, "locked"))
        ' The temp folder gets mode 755 and locked gets mode 0, so the non-root file user set
        ' below can read the folder but not locked.
        chmod(Path.GetTempPath(), &O755)
        chmod(Path.Combine(folder, "locked"), 0)
        Dim frm As frmMain = OpenMain()
        frm.FolderBrowserDialog1.SelectedPath = folder

        ' Two OK clicks: the folder dialog's, then the message that reports the unreadable
        ' subfolder.
        Dim user As Process = Xdo("search --sync --onlyvisible --name ^OK$ mousemove --window %1 10 10 click 1 sleep 1 search --sync --onlyvisible --name ^OK$ mousemove --window %1 10 10 click 1")
        setfsuid(65534)
        Try
            Click(frm, "BIAddFolder")
        Finally
            ' Root file access is restored even if Click throws, and a stuck xdotool is killed so
            ' its exit code can still be read.
            setfsuid(0)
            If Not user.WaitForExit(10000) Then user.Kill()
        End Try

        Assert.Equal(0, user.ExitCode)
        Assert.Empty(ListTexts(frm))
        Assert.True(frm.PanThumbs.Visible)
        Assert.Equal(Cursors.Default, frm.Cursor)
    End Sub

    <Fact>
    Sub DeleteRemovesTheItemAndItsThumbnailAndSelectsTheNextOrTheNewLast()
        Dim folder As String = NewFolder()
        Dim a As String = MakeImage(folder, "a.png", Color.Red), b As String = MakeImage(folder, "b.png", Color.Lime), c As String = MakeImage(folder, "c.png", Color.Blue)
        Dim frm As frmMain = OpenMain(a, b, c)
        ' With no selection, Delete must leave the list as it is.
        frm.livFiles.SelectedItems.Clear()
        Click(frm, "BIDelete")
        Assert.Equal({a, b, c}, ListTexts(frm))

        frm.livFiles.Items(1).Selected = True
        Click(frm, "BIDelete")
        Assert.Equal({a, c}, ListTexts(frm))
        Assert.True(frm.livFiles.Items(1).Selected)
        ' Deleting b selects c, which now sits at index 1; the remaining thumbnails keep their
        ' Tags 0 and 2 rather than being renumbered.
        Assert.Equal({0, 2}, frm.PanThumbs.Controls.Cast(Of Control).Select(Function(thumb) CInt(thumb.Tag)))

        Click(frm, "BIDelete")
        Assert.Equal({a}, ListTexts(frm))
        ' Deleting the last item selects the new last one.
        Assert.True(frm.livFiles.Items(0).Selected)
        Assert.Equal(1, frm.PanThumbs.Controls.Count)

        Click(frm, "BIDeleteAll")
        Assert.Empty(ListTexts(frm))
        Assert.Empty(frm.PanThumbs.Controls)
        Assert.False(ToolBar(frm, "BIStart").Enabled)
    End Sub

    <Fact>
    Sub TheThumbnailMenuRemovesThatFileFromTheList()
        Dim folder As String = NewFolder()
        Dim a As String = MakeImage(folder, "a.png", Color.Red), b As String = MakeImage(folder, "b.png", Color.Lime), c As String = MakeImage(folder, "c.png", Color.Blue)
        Dim frm As frmMain = OpenMain(a, b, c)
        Dim spot As Point = frm.PanThumbs.Controls(1).PointToScreen(New Point(32, 32))

        ' A right click (button 3) at a screen point inside the second thumbnail opens the context
        ' menu.
        Xdo("mousemove " & spot.X & " " & spot.Y & " click 3").WaitForExit()
        Pump(Function() frm.CMSRightClick.Visible)
        frm.mnuDelete.PerformClick()
        frm.CMSRightClick.Close()
        Assert.Equal({a, c}, ListTexts(frm))
        Assert.Equal({0, 2}, frm.PanThumbs.Controls.Cast(Of Control).Select(Function(thumb) CInt(thumb.Tag)))
    End Sub

    <Fact>
    Sub ASecondCopyReportsTheRunningOneAndEnds()
        SaveList(MakeImage(NewFolder(), "a.png", Color.Red))
        Dim first As Process = RunProgram("")
        WaitForMainWindow()

        ' The answer to the second copy's message box is armed before that copy starts; the copy
        ' must end on its own within 30 s while the first keeps running.
        Dim user As Process = AnswerMessage()
        Dim second As Process = RunProgram("")
        Assert.True(second.WaitForExit(30000))
        user.WaitForExit()
        Assert.False(first.HasExited)
        first.Kill()
    End Sub
End Class
