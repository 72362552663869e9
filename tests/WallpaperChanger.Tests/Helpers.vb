''' <summary>
''' Drives the program as a user does: its list file, its real windows and buttons, and the input
''' that comes from outside it (xdotool, for the system's dialogs and for the program's own process).
''' </summary>
Module Helpers
    ReadOnly ListFile As String = Path.Combine(Application.StartupPath, "wallpaperlist.txt")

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
    ''' Saves the list and opens the main window on it as Main does; the windows of earlier tests
    ''' are put away first (closing one would end the test run, as it ends the program).
    ''' </summary>
    Function OpenMain(ByVal ParamArray lines() As String) As frmMain
        For Each old As frmMain In Application.OpenForms.OfType(Of frmMain).ToList()
            old.Dispose()
        Next
        File.WriteAllLines(ListFile, lines)
        Dim frm As New frmMain
        frm.Show()
        Application.DoEvents()
        Return frm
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

    Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(done(), "timed out")
    End Sub
End Module
