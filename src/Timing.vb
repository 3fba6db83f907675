Namespace PICProg4U
''' <summary>
''' Busy-wait delays. Sleep is too coarse for the microsecond waits of the programming cycles.
''' </summary>
Public Module Timing

    Public Sub us(ByVal Microseconds As Integer)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Dim Ticks As Long = CLng(Microseconds) * Stopwatch.Frequency \ 1000000
        Do While Watch.ElapsedTicks < Ticks
        Loop
    End Sub

    Public Sub ms(ByVal Milliseconds As Integer)
        us(Milliseconds * 1000)
    End Sub

End Module
End Namespace
