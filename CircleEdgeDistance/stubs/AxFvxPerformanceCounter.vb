' Stand-in for the FvxPerformanceCounter ActiveX control (Windows COM, which this machine lacks):
' the milliseconds from StartCount to StopCount.
Namespace AxFVXCOMPERFORMANCECOUNTERLib
    Public Class AxFvxPerformanceCounter
        Inherits StubControl

        Private m_Stopwatch As New Stopwatch

        Public Sub StartCount()
            m_Stopwatch.Restart()
        End Sub

        Public Sub StopCount(ByRef dblTime As Double)
            dblTime = m_Stopwatch.Elapsed.TotalMilliseconds
        End Sub
    End Class
End Namespace
