' Stand-in for the PCL library that Main.vb and frmMain.vb call and that no registry serves:
' the startup checks, the second-copy check and the list delete, written from those callers.

''' <summary>
''' The program needs Windows XP (5.1) or later; under Mono the version that Mono reports stands in.
''' </summary>
Public Class DetectWindowsVersion
    Public Shared Function WindowsVersionOK() As Boolean
        Return Environment.OSVersion.Version >= New Version(5, 1)
    End Function
End Class

''' <summary>
''' The registration check stays in force: this stand-in always answers an unregistered copy.
''' </summary>
Public Class MyClsDetermineRegister
    Public Shared Function DetermineRegistered(ByVal key As String) As String
        Return "未注册"
    End Function
End Class

''' <summary>
''' The password sign-in step is not rebuilt: this stands in for a copy with no password set.
''' </summary>
Public Class DeterminePassword
    Public Shared Function DeterminePWD() As Boolean
        Return True
    End Function
End Class

Public Class InstanceRunning
    ''' <summary>
    ''' True when another process of this same program is running. Under Mono the other copies show
    ''' as mono processes, so their command lines (/proc/&lt;id&gt;/cmdline) are searched for the program.
    ''' </summary>
    Public Shared ReadOnly Property prevInstance As Boolean
        Get
            Dim program As String = IO.Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location)
            Dim copies As Integer = 0
            For Each p As Process In Process.GetProcesses()
                Try
                    If IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)).Any(Function(arg) IO.Path.GetFileName(arg) = program) Then copies += 1
                Catch
                End Try
            Next
            Return copies > 1 OrElse Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1
        End Get
    End Property
End Class

Public Class ListViewMoveToNext
    ''' <summary>
    ''' Removes the selected item and selects the item that takes its place, or the new last item.
    ''' </summary>
    Public Shared Sub DeleteMoveToNext(ByVal list As ListView)
        Dim index As Integer = list.SelectedIndices(0)
        list.Items.RemoveAt(index)
        If list.Items.Count > 0 Then list.Items(Math.Min(index, list.Items.Count - 1)).Selected = True
    End Sub
End Class
