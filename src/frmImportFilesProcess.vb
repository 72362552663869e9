''' <summary>
''' Shows import progress while thumbnails are built for each file listed in objFrmmain.livFiles,
''' skipping red-coloured items. Load starts a timer, and its tick does all the work and then closes
''' the form.
''' </summary>
Public Class frmImportFilesProcess

    ''' <summary>
    ''' Must be assigned before the form loads.
    ''' </summary>
    Public Shared objFrmmain As frmMain

    Private Sub frmImportFilesProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window stays invisible only on the first import.
        If Not blnShowImport Then Opacity = 0
        blnShowImport = True
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs once, because the timer is disposed at the start.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '停止定时器
        Timer1.Dispose()
        '设置大小
        ProgressBar1.Maximum = objFrmmain.livFiles.Items.Count
        '缩略图
        For Each objItem As ListViewItem In objFrmmain.livFiles.Items
            Try
                lblImportingFileName.Text = objItem.Text
                ' Lets the file-name label repaint during the loop.
                Application.DoEvents()
                If objItem.ForeColor.ToString <> Color.Red.ToString Then
                    objThumb.GetFileThumb(objItem.Text, objFrmmain.PanThumbs, objFrmmain.ToolTip1, CInt(objItem.Tag))
                End If
            Catch ex As Exception

            End Try

            ' Advances even when a thumbnail fails, so the count still reaches Maximum.
            ProgressBar1.Value += 1
        Next
        '关闭自己
        Close()
    End Sub
End Class
