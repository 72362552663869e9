''' <summary>
''' On load, starts a timer whose first tick runs initMain on the shared objFrmmain, which must
''' already be assigned, then closes itself.
''' </summary>
Public Class frmInit
    Public Shared objFrmmain As frmMain
    Private Sub frmInit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disposing the timer first stops further ticks, so initMain runs only once even while
        ' DoEvents pumps messages.
        Me.Timer1.Dispose()
        objFrmmain.initMain()
        System.Windows.Forms.Application.DoEvents()
        Me.Close()
    End Sub

End Class
