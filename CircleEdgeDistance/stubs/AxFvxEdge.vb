' Stand-in for the FvxEdge ActiveX control (Windows COM, which this machine lacks): finds at most
' one edge on each of LineNum scan lines that run from the centre of a circle to its edge, line i at
' angle 2*PI*i/LineNum.
Namespace AxFVXCOMEDGELib
    Public Class AxFvxEdge
        Inherits StubControl

        Private Const ERR_PARAMETER As Integer = 4005
        Private Const ERR_TYPE As Integer = 4006
        Private Const ERR_NULL As Integer = 4007
        Private Const ERR_NO_AREA As Integer = 4013

        Private m_Edges As New List(Of FvPoint)

        ' The smallest step in gray level that counts as an edge, 0-200.
        Public Property Thresh As Integer
        ' Each sample averages the pixels up to LineWidth on either side across the line.
        Public Property LineWidth As Integer
        Public Property LineNum As Integer
        ' 0 bright to dark along the scan, 1 dark to bright, 2 either.
        Public Property EdgeColor As Integer
        ' 0 from the centre outwards, 1 from the edge inwards.
        Public Property StartPosition As Integer
        ' 0 the strongest step on the line, 1 the first one met.
        Public Property EdgePoint As Integer

        Public Sub Execute(ByVal ocxImage As Object, ByVal figure As Object, ByRef intCount As Integer)
            m_intErrNumber = 0
            m_Edges.Clear()
            If ocxImage Is Nothing Or figure Is Nothing Then Throw Failure(ERR_NULL)
            If Not TypeOf figure Is FvCircle Then Throw Failure(ERR_TYPE)
            Dim circle As FvCircle = figure
            If circle.radius <= 0 Then Throw Failure(ERR_NO_AREA)
            If Thresh < 0 Or Thresh > 200 Or LineWidth < 0 Or LineNum < 1 Or LineNum > 360 Or _
                    EdgeColor < 0 Or EdgeColor > 2 Or StartPosition < 0 Or StartPosition > 1 Or EdgePoint < 0 Or EdgePoint > 1 Then
                Throw Failure(ERR_PARAMETER)
            End If

            Dim i As Integer
            For i = 0 To LineNum - 1
                FindEdge(ocxImage, circle, 2 * Math.PI * i / LineNum)
            Next
            intCount = m_Edges.Count
        End Sub

        ' Fills the point group with the edges of the last Execute, in line order.
        Public Sub GetResult(ByVal intIndex As Integer, ByVal pointGroup As FvPointGroup)
            pointGroup.m_Points.Clear()
            pointGroup.m_Points.AddRange(m_Edges)
        End Sub

        Private Sub FindEdge(ByVal image As AxFvxImage, ByVal circle As FvCircle, ByVal dblAngle As Double)
            Dim dblCos As Double = Math.Cos(dblAngle)
            Dim dblSin As Double = Math.Sin(dblAngle)
            Dim intLength As Integer = Math.Floor(circle.radius)
            Dim dblProfile(intLength) As Double
            Dim intFound As Integer = -1
            Dim dblFoundSize As Double
            Dim t, k As Integer

            ' The gray level at each pixel step along the line, in scan order.
            For t = 0 To intLength
                Dim dblDistance As Double = If(StartPosition = 0, t, circle.radius - t)
                For k = -LineWidth To LineWidth
                    dblProfile(t) += Pixel(image, circle.x + dblDistance * dblCos - k * dblSin, circle.y + dblDistance * dblSin + k * dblCos)
                Next
                dblProfile(t) /= 2 * LineWidth + 1
            Next

            For t = 0 To intLength - 1
                Dim dblStep As Double = dblProfile(t + 1) - dblProfile(t)
                Dim dblSize As Double = If(EdgeColor = 0, -dblStep, If(EdgeColor = 1, dblStep, Math.Abs(dblStep)))
                If dblSize >= Thresh And (intFound < 0 OrElse dblSize > dblFoundSize) Then
                    intFound = t
                    dblFoundSize = dblSize
                    If EdgePoint = 1 Then Exit For
                End If
            Next

            ' The edge lies between the two samples of its step.
            If intFound >= 0 Then
                Dim dblDistance As Double = If(StartPosition = 0, intFound + 0.5, circle.radius - intFound - 0.5)
                m_Edges.Add(New FvPoint With {.x = circle.x + dblDistance * dblCos, .y = circle.y + dblDistance * dblSin})
            End If
        End Sub

        ' The nearest pixel, the border's pixel where the point is outside the image.
        Private Shared Function Pixel(ByVal image As AxFvxImage, ByVal dblX As Double, ByVal dblY As Double) As Integer
            Dim intX As Integer = Math.Min(Math.Max(Math.Round(dblX), 0), image.ImageWidth - 1)
            Dim intY As Integer = Math.Min(Math.Max(Math.Round(dblY), 0), image.ImageHeight - 1)
            Return image.m_bytData(intY * image.Stride + intX)
        End Function
    End Class
End Namespace
