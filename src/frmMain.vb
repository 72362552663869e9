' Keeps a list of image paths, loaded from wallpaperlist.txt beside the program, in a ListView and
' changes the desktop wallpaper to them on a timer, in list order or in a random order. Each list
' item's Tag is the key that links it to its thumbnail in PanThumbs. A missing or unreadable file
' is painted red, and both the preview and the timer treat red as invalid. Start must run before
' the first change, because GetRegistryData supplies the style, order and interval that
' TimerChangeWP_Tick reads. A Tick handler then sets each wallpaper, and Timer1 counts down the
' seconds to the next one.
Imports WallpaperChanger.Options

Public Class frmMain
#Region "Variable"
    Dim objWallpaper As New Wallpaper
    Dim wallpaperStyle As Wallpaper.Style
    ''' <summary>
    ''' ShowType and Order hold the setting strings that GetRegistryData reads, and Interval holds
    ''' the change period in minutes. In in-order mode, currentChangeIndex is the list index tried
    ''' next; a successful selection in livFiles also moves it.
    ''' </summary>
    Private ShowType, Order As String
    Private Interval, OriginX, OriginY, currentChangeIndex As Short

    ''' <summary>
    ''' tempRnd is the current random order of list indexes, and rndIndex is the position of the
    ''' next one to use in it.
    ''' </summary>
    Private tempRnd() As Short
    Private haveValidFile As Boolean
    ''' <summary>
    ''' Counts the attempts in one change, so a list with no usable file is tried at most once per
    ''' item.
    ''' </summary>
    Private loopCount As Short = 0
    Private rndIndex As Short
    Private objLVI As ListViewItem
    Private remainSec As Integer    '距离下一次换墙纸的剩余秒数
#End Region

    Public Sub New()
        InitializeComponent()
        ' TimerChangeWP_Tick has no Handles clause, so this line is what ties it to the timer;
        ' Start also calls it directly for the first change.
        AddHandler TimerChangeWP.Tick, AddressOf TimerChangeWP_Tick
    End Sub

#Region "窗体控制"
    'Form event
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        Me.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' Only one instance may run; a second one shows a message and ends at once.
        If PCL.InstanceRunning.prevInstance Then
            MessageBox.Show(Me.Text & " 正在运行！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End If

        frmImportFilesProcess.objFrmmain = Me
        Thumb.objFrmMain = Me
        PanThumbs.Visible = False
        NotifyIcon1.Text = Me.Text
        Dim i As Short = 0

        Dim line As String
        Dim sr As System.IO.StreamReader
        Dim fs As System.IO.Stream

        ' Any failure here, such as a missing list file, is swallowed and leaves the list with
        ' whatever was read before it.
        Try
            fs = System.IO.File.OpenRead(Application.StartupPath & "\wallpaperlist.txt")
            sr = New System.IO.StreamReader(fs)
            sr.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            Do While sr.Peek > -1
                line = sr.ReadLine
                ' A blank line uses up no number, so the Tags of existing files stay 0, 1, 2 and
                ' so on.
                If line = "" Then GoTo skip
                addLivText(line, i)
                i += 1
skip:
            Loop
            sr.Close()
        Catch
        End Try

        Try
            ' The index of the last wallpaper set, saved by the tick, is restored. If the list is
            ' empty this gives -1, but the selection below runs only when items exist.
            currentChangeIndex = objWallpaper("ImageIndex")
            If currentChangeIndex > livFiles.Items.Count - 1 Then currentChangeIndex = livFiles.Items.Count - 1
        Catch ex As Exception
        End Try

        If livFiles.Items.Count > 0 Then
            Try
                ' Selecting the item raises livFiles_SelectedIndexChanged, which shows the preview
                ' and sets the status bar.
                livFiles.Items.Item(currentChangeIndex).Selected = True
                livFiles.EnsureVisible(currentChangeIndex)
            Catch ex As Exception
            End Try

            ' When blnComArg is set, blnShowImport is cleared before the thumbnails are built, and
            ' changing starts below once the list is loaded.
            If blnComArg = True Then blnShowImport = False
            ThumbFromListView()
        Else
            picLarge.Image = Nothing
        End If
        ProNullItem()

        If blnComArg = True Then
            If livFiles.Items.Count = 0 Then
                MessageBox.Show("墙纸列表中没有文件，请先增加图像文件！", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Start()
            End If
        End If
        ' The panel stays hidden during loading and appears only once its thumbnails are built.
        PanThumbs.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds one path as a list item with an empty second column. An existing file gets the given
    ''' index as its thumbnail Tag. A missing one gets Tag -1 and red text, the mark the rest of the
    ''' form treats as invalid.
    ''' </summary>
    Private Sub addLivText(ByVal fileName As String, ByVal index As Integer)
        Dim subItems(1) As String
        subItems(0) = fileName
        objLVI = New ListViewItem(subItems)
        If System.IO.File.Exists(subItems(0)) = True Then
            objLVI.Tag = index
        Else
            objLVI.Tag = -1
            objLVI.ForeColor = Color.Red
        End If
        livFiles.Items.Add(objLVI)
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The current list is handed to a new Wallpaper's WriteFileList before the process ends.
        objWallpaper = New Options.Wallpaper
        objWallpaper.WriteFileList(livFiles)
        NotifyIcon1.Visible = False
        End
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Minimizing sends the window to the tray icon instead of the taskbar.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.NotifyIcon1.Visible = True
            Me.Hide()
            Call SetProcessWorkingSetSize()
        End If
    End Sub
    ''' <summary>
    ''' Selects every list item whose Tag equals the given one, which raises the selection handler
    ''' and its preview. The loop variable is the objLVI field, so afterwards it points at the last
    ''' item.
    ''' </summary>
    Public Sub ThumbClickTag(ByVal CurrentTag As Short)
        For Each objLVI In livFiles.Items
            If objLVI.Tag = CurrentTag Then
                objLVI.Selected = True
                objLVI.EnsureVisible()
            End If
        Next
        livFiles.Focus()
    End Sub
#End Region
#Region "缩略图控制"
    Private Sub PanThumbs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanThumbs.MouseUp
        ' The panel's menu items are enabled only while the list has items.
        If livFiles.Items.Count > 0 Then
            mnuPreview.Enabled = True
            mnuDelete.Enabled = True
        Else
            mnuPreview.Enabled = False
            mnuDelete.Enabled = False
        End If
    End Sub

    Private Sub PanThumbs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanThumbs.Resize
        objThumb = New Thumb
        objThumb.PanelResize(PanThumbs)
    End Sub

    ''' <summary>
    ''' Clears the panel and shows the modal frmImportFilesProcess dialog, which holds a reference
    ''' to this form from frmMain_Load.
    ''' </summary>
    Private Sub ThumbFromListView()
        If PanThumbs.Controls.Count > 0 Then
            PanThumbs.Controls.Clear()
        End If
        objThumb = New Thumb
        Dim FrmIP As New frmImportFilesProcess
        FrmIP.ShowDialog()
    End Sub
    ''' <summary>
    ''' Makes the thumbnails of the current list; frmInit calls it while it waits.
    ''' </summary>
    Public Sub initMain()
        ThumbFromListView()
    End Sub
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Try
            ' CurrentRB's Name goes to Process.Start, which opens the path with its associated
            ' program. Any failure, including CurrentRB being Nothing, is swallowed.
            If CurrentRB.Name.ToString <> "" Then
                Cursor.Current = Cursors.WaitCursor
                System.Diagnostics.Process.Start(CurrentRB.Name.ToString)
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Try
            ' Disposing the thumbnail removes it from the panel before DeleteMoveToNext deletes
            ' the list item.
            CurrentRB.Dispose()
            PCL.ListViewMoveToNext.DeleteMoveToNext(livFiles)
            ProNullItem()
        Catch ex As Exception
        End Try
    End Sub


#End Region
#Region "列表"
    Private Sub livFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livFiles.SelectedIndexChanged
        If livFiles.SelectedItems.Count > 0 Then
            Dim c As Color = livFiles.SelectedItems.Item(0).ForeColor
            ' Red text marks a known-invalid file, so decoding is skipped and only the file name
            ' is shown in the status bar.
            If c.ToString = Color.Red.ToString Then
                picLarge.Image = Nothing
                lblFileInvalid.Visible = True
                DotNetBarManager1.Bars("statusBar1").Items("LIValid").Text = "当前文件是否有效：无效！"
                Application.DoEvents()
                GoTo skip
            End If

            Dim ctl As System.Windows.Forms.Control
            For Each ctl In PanThumbs.Controls
                ' Tags are compared as Objects with late binding, so a thumbnail Tag and an item
                ' Tag of different numeric types still match by value.
                If ctl.Tag = livFiles.SelectedItems.Item(0).Tag Then
                    CType(ctl, System.Windows.Forms.RadioButton).Checked = True
                    ctl.Focus()
                    Application.DoEvents()
                    livFiles.Focus()
                End If
            Next
            ' A file that fails to decode is painted red here, so the timer skips it from then on.
            If previewImage(livFiles.SelectedItems.Item(0).Text) = False Then
                livFiles.SelectedItems.Item(0).ForeColor = Color.Red
                lblFileInvalid.Visible = True
                DotNetBarManager1.Bars("statusBar1").Items("LIValid").Text = "当前文件是否有效：无效！"
                Application.DoEvents()
            Else
                Try
                    ' A valid selection becomes the next in-order wallpaper.
                    currentChangeIndex = livFiles.SelectedItems.Item(0).Index
                Catch ex As Exception
                End Try
                lblFileInvalid.Visible = False
                DotNetBarManager1.Bars("statusBar1").Items("LIValid").Text = "当前文件是否有效：有效！"
                Application.DoEvents()
            End If
skip:
            DotNetBarManager1.Bars("statusBar1").Items("LIStatus").Text = "当前文件：" & CType(sender, ListView).SelectedItems.Item(0).Text
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the file decodes as an image and is shown in picLarge. On any failure it
    ''' returns False and picLarge keeps its image.
    ''' </summary>
    Private Function previewImage(ByVal imagePath As String) As Boolean
        Dim img As System.Drawing.Image
        Dim fs As System.IO.FileStream
        Try
            fs = New System.IO.FileStream(imagePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' The file is read into memory and closed before decoding, so a file that is no image
            ' is not left open, and the image (an animated GIF too) keeps the stream it reads from.
            Dim ms As New System.IO.MemoryStream
            fs.CopyTo(ms)
            fs.Close()
            img = System.Drawing.Image.FromStream(ms)
            picLarge.Image = img
            previewImage = True
        Catch ex As Exception
            previewImage = False
        End Try
    End Function
#End Region
#Region "待机"
    ''' <summary>
    ''' Toolbar clicks are sent on by the clicked item's Name; unnamed items and system items are
    ''' ignored.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        Dim BI As DevComponents.DotNetBar.BaseItem = sender
        If BI Is Nothing Or BI.Name = "" Or BI.SystemItem Then Exit Sub
        objThumb = New Thumb
        Select Case sender.Name.ToString
            Case "BIStart"
                Me.Start()
            Case "BIStop"
                ' ProStartStatus(False) also stops the Timer1 countdown and clears the
                ' remaining-time text.
                TimerChangeWP.Enabled = False
                ProStartStatus(False)
            Case "BIAdd"
                ' Starts in the wallpaper folder of the Windows directory, for example
                ' C:\Windows\web\wallpaper; under Mono, which has no Windows directory, the folder
                ' does not exist and the dialog opens where it last was.
                OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\web\wallpaper"
                OpenFileDialog1.Filter = "图像文件 (*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG)|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|所有文件 (*.*)|*.*"
                OpenFileDialog1.Multiselect = True
                If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                    PanThumbs.Visible = False
                    Cursor = Cursors.WaitCursor
                    Dim MI As Integer
                    ' New Tags continue from the highest Tag, so none repeats one in the list (a
                    ' missing file's -1 included). If it is 4, three new files get 5, 6 and 7; an
                    ' empty list starts at 0.
                    If livFiles.Items.Count > 0 Then
                        MI = livFiles.Items.Cast(Of ListViewItem).Max(Function(item) CInt(item.Tag))
                    Else
                        MI = -1
                    End If

                    Dim i As Short
                    For i = 0 To OpenFileDialog1.FileNames.Length - 1
                        addLivText(OpenFileDialog1.FileNames(i), MI + i + 1)
                    Next

                    If livFiles.Items.Count > 0 Then
                        ' Selecting the top item previews it, and then the thumbnails are rebuilt
                        ' for the whole list, including the new files.
                        livFiles.TopItem.Selected = True
                        ThumbFromListView()
                        objThumb.PanelResize(PanThumbs)
                    Else
                        picLarge.Image = Nothing
                    End If

                    ProNullItem()
                    PanThumbs.Visible = True
                    Cursor = Cursors.Default
                End If
            Case "BIAddFolder"
                Dim stPath As String
                If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                    stPath = FolderBrowserDialog1.SelectedPath
                    Dim i As Integer = 0
                    PanThumbs.Visible = False
                    Cursor = Cursors.WaitCursor
                    Dim MI As Integer
                    If livFiles.Items.Count > 0 Then
                        MI = livFiles.Items.Cast(Of ListViewItem).Max(Function(item) CInt(item.Tag))
                    Else
                        MI = -1
                    End If

                    Dim stFile As String
                    ' Searches all subfolders; when one cannot be read, the user is told and nothing
                    ' is added. The extension is lowered before matching, so .JPG is accepted. i
                    ' counts only accepted files, so their Tags stay consecutive.
                    Dim stFiles() As String = {}
                    Try
                        stFiles = IO.Directory.GetFiles(stPath, "*.*", IO.SearchOption.AllDirectories)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    For Each stFile In stFiles
                        Try
                            Select Case System.IO.Path.GetExtension(stFile).ToLower
                                Case ".bmp", ".jpg", ".jpeg", ".png", ".gif"
                                    addLivText(stFile, MI + i + 1)
                                    i += 1
                            End Select
                        Catch ex As Exception
                        End Try
                    Next

                    If livFiles.Items.Count > 0 Then
                        livFiles.TopItem.Selected = True
                        ThumbFromListView()
                        objThumb.PanelResize(PanThumbs)
                    Else
                        picLarge.Image = Nothing
                    End If

                    ProNullItem()
                    PanThumbs.Visible = True
                    Cursor = Cursors.Default
                End If
            Case "BIDelete"
                ' The thumbnail is found by the selected item's Tag, so it must be removed before
                ' the list item is deleted. With nothing selected there is nothing to delete.
                If livFiles.SelectedItems.Count = 0 Then Exit Select
                RemoveRadioButton(livFiles.SelectedItems.Item(0).Tag)
                PCL.ListViewMoveToNext.DeleteMoveToNext(livFiles)
                ProNullItem()
            Case "BIDeleteAll"
                ' With the list empty, ProNullItem clears the thumbnail panel and disables Start,
                ' Delete and Delete All.
                livFiles.Items.Clear()
                picLarge.Image = Nothing
                ProNullItem()
            Case "BIOptions"
                ' Changed options take effect at the next Start, which reads them again through
                ' GetRegistryData.
                Dim FrmOP As New frmOptions
                FrmOP.ShowDialog()
            Case "BIExit"
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Each panel control is cast to RadioButton. The first one whose Tag matches is disposed,
    ''' which takes it out of the panel, and the loop stops there.
    ''' </summary>
    Private Sub RemoveRadioButton(ByVal tag As Short)
        Dim rb As System.Windows.Forms.RadioButton
        For Each rb In PanThumbs.Controls
            If rb.Tag = tag Then
                rb.Dispose()
                Exit Sub
            End If
        Next
    End Sub
#End Region
    ''' <summary>
    ''' The order matters here. The settings are read before the random order and the timer period
    ''' use them, and the list is written out before the first change.
    ''' </summary>
    Public Sub Start()
        Call SetProcessWorkingSetSize()
        Me.Hide()
        Me.NotifyIcon1.Visible = True
        ProStartStatus(True)
        GetRegistryData()
        objWallpaper = New Options.Wallpaper
        objWallpaper.WriteFileList(livFiles)
        If Order = "Random" Then
            ' The random order covers every index from 0 to Count - 1.
            tempRnd = NorepeatedRND(0, livFiles.Items.Count - 1, livFiles.Items.Count)
        End If
        If currentChangeIndex > livFiles.Items.Count Then currentChangeIndex = 0
        ' Minutes become milliseconds; the default of 30 gives 1,800,000.
        TimerChangeWP.Interval = Interval * 60000
        ' The first wallpaper is set at once, and the tick then enables the timer.
        Call TimerChangeWP_Tick(Nothing, Nothing)
    End Sub
    Private Sub mniShowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniShowMain.Click
        Me.WindowState = FormWindowState.Normal
        ' Under Mono the window manager restores the window a moment later; shown before that, the
        ' window still reads as minimized and frmMain_Resize hides it again.
        Do While Me.WindowState = FormWindowState.Minimized
            Application.DoEvents()
        Loop
        Me.Show()
        Me.NotifyIcon1.Visible = False
    End Sub
    Private Sub mniExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniExit.Click
        ' Close raises frmMain_FormClosed, which hands the list to WriteFileList before the
        ' process ends.
        Me.NotifyIcon1.Visible = False
        Me.Close()
        End
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Call mniShowMain_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Reads the settings with defaults: an empty type gives Stretched, and an empty order gives
    ''' In-order. An interval of 0, or one that cannot be converted to a number, gives 30 minutes.
    ''' </summary>
    Private Sub GetRegistryData()
        ShowType = objWallpaper("WallpaperType")
        If ShowType = "" Then ShowType = "Stretched"
        Order = objWallpaper("WallpaperChange")
        If Order = "" Then Order = "In-order"
        Try
            Interval = objWallpaper("Interval")
            If Interval = 0 Then Interval = 30
        Catch ex As Exception
            Interval = 30
        End Try

        OriginX = objWallpaper.WallpaperOriginX
        OriginY = objWallpaper.WallpaperOriginY

    End Sub

    ''' <summary>
    ''' While running, the list, the panel and every editing button are disabled, so the items the
    ''' tick indexes cannot change under it.
    ''' </summary>
    Private Sub ProStartStatus(ByVal Start As Boolean)
        If Start Then
            DotNetBarManager1.GetItem("BIStart").Enabled = False
            DotNetBarManager1.GetItem("BIStop").Enabled = True
            DotNetBarManager1.GetItem("BIAdd").Enabled = False
            DotNetBarManager1.GetItem("BIAddFolder").Enabled = False
            DotNetBarManager1.GetItem("BIDelete").Enabled = False
            DotNetBarManager1.GetItem("BIDeleteAll").Enabled = False
            DotNetBarManager1.GetItem("BIOptions").Enabled = False

            DotNetBarManager1.Bars("statusBar1").Items("LIRunStatus").Text = "运行状态：正在运行..."
            Application.DoEvents()

            livFiles.Enabled = False
            PanThumbs.Enabled = False
        Else
            DotNetBarManager1.GetItem("BIStart").Enabled = True
            DotNetBarManager1.GetItem("BIStop").Enabled = False
            DotNetBarManager1.GetItem("BIAdd").Enabled = True
            DotNetBarManager1.GetItem("BIAddFolder").Enabled = True
            DotNetBarManager1.GetItem("BIDelete").Enabled = True
            DotNetBarManager1.GetItem("BIDeleteAll").Enabled = True
            DotNetBarManager1.GetItem("BIOptions").Enabled = True

            DotNetBarManager1.Bars("statusBar1").Items("LIRunStatus").Text = "运行状态：已停止！"
            Application.DoEvents()

            livFiles.Enabled = True
            PanThumbs.Enabled = True
            Timer1.Enabled = False
            DotNetBarManager1.Bars("statusBar1").Items("LIRemain").Text = "剩余："
        End If
    End Sub
    ''' <summary>
    ''' Sets buttons, status text and the thumbnail panel by whether the list is empty. The
    ''' non-empty branch reads the first selected item, so it expects a selection.
    ''' </summary>
    Private Sub ProNullItem()
        If livFiles.Items.Count = 0 Then
            picLarge.Image = Nothing
            lblFileInvalid.Visible = False

            DotNetBarManager1.GetItem("BIStart").Enabled = False
            DotNetBarManager1.GetItem("BIStop").Enabled = False
            DotNetBarManager1.GetItem("BIAdd").Enabled = True
            DotNetBarManager1.GetItem("BIDelete").Enabled = False
            DotNetBarManager1.GetItem("BIDeleteAll").Enabled = False
            DotNetBarManager1.GetItem("BIOptions").Enabled = True
            DotNetBarManager1.Bars("statusBar1").Items("LIStatus").Text = "当前文件：无"
            Application.DoEvents()
            DotNetBarManager1.Bars("statusBar1").Items("LIFileCounts").Text = "文件数：" & livFiles.Items.Count
            Application.DoEvents()

            If PanThumbs.Controls.Count > 0 Then PanThumbs.Controls.Clear()
        Else
            objThumb = New Thumb
            objThumb.PanelResize(PanThumbs)

            DotNetBarManager1.GetItem("BIStart").Enabled = True
            DotNetBarManager1.GetItem("BIStop").Enabled = False
            DotNetBarManager1.GetItem("BIAdd").Enabled = True
            DotNetBarManager1.GetItem("BIDelete").Enabled = True
            DotNetBarManager1.GetItem("BIDeleteAll").Enabled = True
            DotNetBarManager1.GetItem("BIOptions").Enabled = True
            DotNetBarManager1.Bars("statusBar1").Items("LIStatus").Text = "当前文件：" & livFiles.SelectedItems(0).Text
            Application.DoEvents()
            DotNetBarManager1.Bars("statusBar1").Items("LIFileCounts").Text = "文件数：" & livFiles.Items.Count
            Application.DoEvents()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ' The remaining time drops by one on each tick of Timer1 and is shown in the status bar.
        remainSec -= 1
        DotNetBarManager1.Bars("statusBar1").Items("LIRemain").Text = "剩余：" & remainSec & " 秒"
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets the next wallpaper, in order or from the random order in tempRnd. A file that is marked
    ''' red or that SetWallpaper fails on is skipped for the next one; when no item of the list can
    ''' be set, changing stops and the user is told.
    ''' </summary>
    Private Sub TimerChangeWP_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any ShowType other than Centered or Tiled, the default included, gives Stretched.
        Select Case ShowType
            Case "Centered"
                wallpaperStyle = Wallpaper.Style.Centered
            Case "Tiled"
                wallpaperStyle = Wallpaper.Style.Tiled
            Case Else
                wallpaperStyle = Wallpaper.Style.Stretched
        End Select

        Dim index As Short
        haveValidFile = False
        loopCount = 0
        ' Example: with three items, items 0 and 1 red and currentChangeIndex 0, the loop tries 0
        ' and 1, sets item 2, and leaves currentChangeIndex at 3, which wraps to 0 on the next
        ' tick. An empty list runs no attempt and goes straight to the message.
        Do While haveValidFile = False And loopCount < livFiles.Items.Count
            If Order = "Random" Then
                ' When every item of this random order was used, a new order is drawn.
                If rndIndex > tempRnd.Length - 1 Then
                    tempRnd = NorepeatedRND(0, livFiles.Items.Count - 1, livFiles.Items.Count)
                    rndIndex = 0
                End If
                index = tempRnd(rndIndex)
                rndIndex += 1
            Else
                If currentChangeIndex > livFiles.Items.Count - 1 Then currentChangeIndex = 0
                index = currentChangeIndex
            End If
            objLVI = livFiles.Items(index)
            ' AndAlso keeps red items away from SetWallpaper altogether. The path is passed as a
            ' Uri.
            If objLVI.ForeColor.ToString <> Color.Red.ToString AndAlso objWallpaper.SetWallpaper(New Uri(objLVI.Text), wallpaperStyle) Then
                haveValidFile = True
                ' The saved index is what frmMain_Load restores on the next launch.
                objWallpaper("ImageIndex") = index
                objLVI.Selected = True
                objLVI.EnsureVisible()
            End If
            ' Set after the selection, whose handler sets currentChangeIndex to the selected index.
            currentChangeIndex = index + 1
            loopCount += 1
        Loop

        ' Changing stops, and the controls return to their stopped state.
        If haveValidFile = False Then
            TimerChangeWP.Enabled = False
            ProStartStatus(False)
            MessageBox.Show("墙纸列表中没有可用的图像文件！", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The countdown is set to the full period in seconds; 30 minutes gives 1800.
        remainSec = Interval * 60
        Timer1.Enabled = True
        TimerChangeWP.Enabled = True
    End Sub
End Class
