' Stand-in for the FvxROI ActiveX control (Windows COM, which this machine lacks): MakeROIDialog
' shows frmROI, where the user edits the circle's centre and radius as numbers.
Namespace AxFVXCOMROILib
    Public Class AxFvxROI
        Inherits StubControl

        Private m_Circle As New FvCircle

        Public Property UseCircle As Boolean
        Public Property UsePoint As Boolean
        Public Property UseRectangle As Boolean
        ' 1 when the last dialog ended with a valid circle.
        Public ReadOnly Property CheckCircle As Integer

        Public Sub SetCircle(ByVal circle As FvCircle)
            m_Circle.CopyFrom(circle)
        End Sub

        Public Sub GetCircle(ByVal circle As FvCircle)
            circle.CopyFrom(m_Circle)
        End Sub

        ' Exit code 1 for OK with three numbers and a radius above 0, else 0 and the circle is kept.
        Public Sub MakeROIDialog(ByVal ocxImage As Object, ByRef intExitCode As Integer)
            Dim W_frmROI As New frmROI
            Dim dblX, dblY, dblRadius As Double

            W_frmROI.txtX.Text = m_Circle.x.ToString()
            W_frmROI.txtY.Text = m_Circle.y.ToString()
            W_frmROI.txtRadius.Text = m_Circle.radius.ToString()
            _CheckCircle = 0
            intExitCode = 0
            If W_frmROI.ShowDialog() = DialogResult.OK AndAlso Double.TryParse(W_frmROI.txtX.Text, dblX) AndAlso _
                    Double.TryParse(W_frmROI.txtY.Text, dblY) AndAlso Double.TryParse(W_frmROI.txtRadius.Text, dblRadius) AndAlso dblRadius > 0 Then
                m_Circle = New FvCircle With {.x = dblX, .y = dblY, .radius = dblRadius}
                _CheckCircle = 1
                intExitCode = 1
            End If
        End Sub
    End Class
End Namespace
