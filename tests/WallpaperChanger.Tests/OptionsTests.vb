''' <summary>
''' Tests of the options dialog, each driving it through WhenShown, which acts on the dialog once
''' the Options click has opened it. Results are read back from the stored settings, the Run key
''' entry and the next Start. RunEntry gives the Wallpaper value under the current user's Run key,
''' or Nothing when there is none.
''' </summary>
Public Class OptionsTests
    Function RunEntry() As String
        Return Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("Wallpaper")
    End Function

    <Fact>
    Sub OkStoresEverySettingWhichTheDialogShowsAgainAndTheNextStartUses()
        Dim frm As frmMain = OpenMain(MakeImage(NewFolder(), "a.png", Color.Red))
        ' The action is armed before the click because Click does not return until the modal
        ' dialog closes.
        WhenShown(Of frmOptions)(Sub(dialog)
                                     dialog.cboType.Text = "居中"
                                     dialog.cboOrder.Text = "随机更换"
                                     dialog.numInterval.Value = 5
                                     dialog.chkAutoRun.Checked = True
                                     dialog.txtPosX.Text = "12"
                                     dialog.txtPosY.Text = "34"
                                     dialog.btnOK.PerformClick()
                                 End Sub)
        Click(frm, "BIOptions")
        ' Start with Windows stores the quoted program path followed by /auto.
        Assert.Equal("""" & Application.ExecutablePath & """ /auto", RunEntry())

        Dim shown As frmOptions = Nothing
        WhenShown(Of frmOptions)(Sub(dialog)
                                     shown = dialog
                                     dialog.btnCancel.PerformClick()
                                 End Sub)
        Click(frm, "BIOptions")
        Assert.Equal({"居中", "随机更换", "5", "True", "12", "34"},
            {shown.cboType.Text, shown.cboOrder.Text, shown.numInterval.Value.ToString(), shown.chkAutoRun.Checked.ToString(), shown.txtPosX.Text, shown.txtPosY.Text})

        Click(frm, "BIStart")
        ' 5 minutes × 60000 = 300000 ms, and the chosen type writes TileWallpaper 0 and
        ' WallpaperStyle 1.
        Assert.Equal(300000, frm.TimerChangeWP.Interval)
        Assert.Equal("0", Desktop("TileWallpaper"))
        Assert.Equal("1", Desktop("WallpaperStyle"))
        frm.mniShowMain.PerformClick()
        Click(frm, "BIStop")
    End Sub

    <Fact>
    Sub DefaultResetsOnlyTheControlsAndCancelStoresNothing()
        Store("WallpaperType", "Tiled")
        Store("Interval", "7")
        Dim frm As frmMain = OpenMain()
        WhenShown(Of frmOptions)(Sub(dialog)
                                     ' The stored Tiled value comes back as the box's own text.
                                     Assert.Equal("平铺", dialog.cboType.Text)
                                     dialog.btnDefault.PerformClick()
                                     Assert.Equal("拉伸", dialog.cboType.Text)
                                     Assert.Equal(30, dialog.numInterval.Value)
                                     ' Cancel after Default must leave both stored values
                                     ' untouched.
                                     dialog.btnCancel.PerformClick()
                                 End Sub)
        Click(frm, "BIOptions")
        Assert.Equal("Tiled", Stored("WallpaperType"))
        Assert.Equal("7", Stored("Interval"))
    End Sub

    <Fact>
    Sub StartWithWindowsOffRemovesTheRunEntryAndAPositionThatIsNoNumberStoresZero()
        ' Settings are set through an Options.Wallpaper object before the window opens and read
        ' back through the same object after OK.
        Dim settings As New Options.Wallpaper
        settings.AutoRun = True
        settings.WallpaperOriginX = 9
        Dim frm As frmMain = OpenMain()
        WhenShown(Of frmOptions)(Sub(dialog)
                                     dialog.chkAutoRun.Checked = False
                                     dialog.txtPosX.Text = "left"
                                     dialog.btnOK.PerformClick()
                                 End Sub)
        Click(frm, "BIOptions")
        Assert.Null(RunEntry())
        ' The non-numeric X position is stored as 0.
        Assert.Equal(0S, settings.WallpaperOriginX)
    End Sub
End Class
