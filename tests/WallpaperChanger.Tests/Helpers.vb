''' <summary>
''' Drives the program as a user does: its list file, its real windows and buttons, and the input
''' that comes from outside it (xdotool, for the system's dialogs and for the program's own process).
''' </summary>
Module Helpers
    Friend ReadOnly ListFile As String = Path.Combine(Application.StartupPath, "wallpaperlist.txt")

    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' A small image of one colour (PNG content, whatever the extension).
    ''' </summary>
    Function MakeImage(ByVal folder As String, ByVal name As String, ByVal colour As Color) As String
        Dim file As String = Path.Combine(folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using bmp As New Bitmap(40, 30)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(colour)
            End Using
            bmp.Save(file)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Saves the list beside the program. The main windows of earlier tests are put away first
    ''' (closing one would end the test run, as it ends the program).
    ''' </summary>
    Sub SaveList(ByVal ParamArray lines() As String)
        For Each old As frmMain In Application.OpenForms.OfType(Of frmMain).ToList()
            old.Dispose()
        Next
        File.WriteAllLines(ListFile, lines)
    End Sub

    ''' <summary>
    ''' Saves the list and opens the main window on it, as Main does.
    ''' </summary>
    Function OpenMain(ByVal ParamArray lines() As String) As frmMain
        SaveList(lines)
        Dim frm As New frmMain
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Sub Store(ByVal name As String, ByVal value As String)
        Dim settings As New Options.Wallpaper
        settings(name) = value
    End Sub

    Function Stored(ByVal name As String) As String
        Return New Options.Wallpaper().Item(name)
    End Function

    ''' <summary>
    ''' A value of the desktop settings that SetWallpaper writes.
    ''' </summary>
    Function Desktop(ByVal name As String) As String
        Return Registry.CurrentUser.OpenSubKey("Control Panel\Desktop").GetValue(name)
    End Function

    Function ListTexts(ByVal frm As frmMain) As String()
        Return frm.livFiles.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToArray()
    End Function

    Function ToolBar(ByVal frm As frmMain, ByVal name As String) As ToolStripItem
        Return CType(frm.barTopDockSite.Controls(0), ToolStrip).Items(name)
    End Function

    Sub Click(ByVal frm As frmMain, ByVal name As String)
        ToolBar(frm, name).PerformClick()
        Application.DoEvents()
    End Sub

    Function StatusText(ByVal frm As frmMain, ByVal name As String) As String
        Return CType(frm.barBottomDockSite.Controls(0), ToolStrip).Items(name).Text
    End Function

    ''' <summary>
    ''' Runs the action once a visible form of type T is open, such as a dialog the next click opens.
    ''' </summary>
    Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim frm As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                                   If frm Is Nothing Then Exit Sub
                                   timer.Dispose()
                                   action(frm)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Runs xdotool in the background: input from outside the program, for a window that is about
    ''' to open (search --sync waits for it).
    ''' </summary>
    Function Xdo(ByVal args As String) As Process
        Return Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
    End Function

    ''' <summary>
    ''' Clicks the OK button of the message box that is about to open.
    ''' </summary>
    Function AnswerMessage() As Process
        Return Xdo("search --sync --onlyvisible --name ^OK$ mousemove --window %1 10 10 click 1")
    End Function

    Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(done(), "timed out")
    End Sub

    ''' <summary>
    ''' Starts the program itself, as a user does, in a process of its own.
    ''' </summary>
    Function RunProgram(ByVal args As String) As Process
        Return Process.Start(New ProcessStartInfo("mono", "WallpaperChanger.exe " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath})
    End Function

    ''' <summary>
    ''' Waits for the main window of the program started by RunProgram and gives its X window.
    ''' </summary>
    Function WaitForMainWindow() As String
        Dim search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name ^WallpaperChanger") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Return search.StandardOutput.ReadLine()
    End Function
End Module
