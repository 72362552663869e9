''' <summary>
''' Starts the application. Version, registration and password checks run first. With no arguments
''' it shows the main form normally; with /auto it shows it minimized, with only its tray icon
''' visible. It then runs a message loop that is not tied to any form.
''' </summary>
Module Main
    ''' <summary>
    ''' Set to True only when started with /auto, so other code can tell a tray-only start from a
    ''' normal one.
    ''' </summary>
    Public blnComArg As Boolean = False
    ''' <summary>
    ''' 应用程序的主入口点。
    ''' </summary>
    <STAThread()> _
    Sub Main(ByVal comArg() As String)

        System.Windows.Forms.Application.EnableVisualStyles()

        If PCL.DetectWindowsVersion.WindowsVersionOK() = False Then End
        Try
            Select Case PCL.MyClsDetermineRegister.DetermineRegistered("")
                Case "已注册"
                Case "已过期"
                    End
            End Select
            If PCL.DeterminePassword.DeterminePWD() = False Then End
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            End
        End Try

        If comArg.Length = 0 Then
            Dim frm As New frmMain()
            frm.Show()
        Else
            If comArg(0).ToLower = "/auto" Then
                blnComArg = True
                Dim frm As New WallpaperChanger.frmMain()
                frm.WindowState = FormWindowState.Minimized
                frm.ShowInTaskbar = False
                frm.Show()
                frm.NotifyIcon1.Visible = True
            Else
                End
            End If
        End If
        ' Application.Run with no form keeps the message loop alive after forms close, so the
        ' process only ends when code elsewhere exits explicitly.
        Application.Run()
    End Sub

End Module
