' Stand-in base for the ActiveX controls that frmMain hosts (Windows COM, which this machine lacks):
' a plain Control, not AxHost, whose CreateHandle Mono refuses. It holds what the designer sets on
' every control and the error code that GetErrReport gives after a call.
Public MustInherit Class StubControl
    Inherits Control
    Implements System.ComponentModel.ISupportInitialize

    Protected m_intErrNumber As Integer

    Public Sub New()
        '実行時は表示しない
        Me.Visible = False
    End Sub

    Public Property OcxState As AxHost.State

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    ' 0 after a call that succeeded, else the code of the failure.
    Public Sub GetErrReport(ByRef errNumber As Integer)
        errNumber = m_intErrNumber
    End Sub

    ' Keeps the code for GetErrReport and gives the exception that the failing call throws.
    Protected Function Failure(ByVal intErrNumber As Integer) As Exception
        m_intErrNumber = intErrNumber
        Return New System.Runtime.InteropServices.COMException(Me.GetType().Name & " ErrCode=" & intErrNumber, intErrNumber)
    End Function
End Class
