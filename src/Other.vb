' Holds process-wide helpers: one asks Windows to trim the program's working set, and one returns
' distinct random numbers drawn from a range.
Imports System.Runtime.InteropServices

Module Other
    <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean
    End Function

    Public Sub SetProcessWorkingSetSize()
        Try
            Dim p As Process = Diagnostics.Process.GetCurrentProcess
            ' Passing -1 for both sizes asks Windows to remove as many pages as it can from the
            ' working set; errors are ignored.
            SetProcessWorkingSetSize(p.Handle, -1, -1)
        Catch

        End Try
    End Sub

    Function NorepeatedRND(ByVal minValue As Short, ByVal maxValue As Short, ByVal count As Short) As System.Array
        Dim CurrentIndex As Short
        Dim RNDReturn(count - 1) As Short
        Dim RNDReturnTempTorepeat(maxValue) As Short
        Dim RNDNewValue As Short
        For CurrentIndex = 0 To maxValue
            RNDReturnTempTorepeat(CurrentIndex) = 0
        Next
        CurrentIndex = 0
        Randomize()
        Do While CurrentIndex < count
            ' The marker array is indexed by value, so the range must lie within 0..maxValue;
            ' drawing stops only after count distinct values are found. With 0..4 the values 0 to
            ' 4 can be drawn, and repeats are skipped.
            RNDNewValue = CShort(Int(((maxValue - minValue) + 1) * Rnd() + minValue))
            If RNDReturnTempTorepeat(RNDNewValue) = 0 Then
                RNDReturnTempTorepeat(RNDNewValue) = 1
                ReDim Preserve RNDReturn(CurrentIndex)
                RNDReturn(CurrentIndex) = RNDNewValue
                CurrentIndex += 1
            End If
        Loop
        Return RNDReturn
    End Function


End Module
