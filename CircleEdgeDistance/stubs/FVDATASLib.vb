' Stand-in for the FVDATAS figure classes (Windows COM, which this machine lacks): points, line
' segments, circles and point groups, in image coordinates.
Namespace FVDATASLib
    Public Class FvPoint
        Public x As Double
        Public y As Double
    End Class

    Public Class FvLineSegment
        Public xs As Double
        Public ys As Double
        Public xe As Double
        Public ye As Double
    End Class

    Public Class FvCircle
        Public x As Double
        Public y As Double
        Public radius As Double

        Friend Sub CopyFrom(ByVal circle As FvCircle)
            x = circle.x
            y = circle.y
            radius = circle.radius
        End Sub
    End Class

    Public Class FvPointGroup
        Friend m_Points As New List(Of FvPoint)

        Public ReadOnly Property Count As Integer
            Get
                Return m_Points.Count
            End Get
        End Property

        Public ReadOnly Property Item(ByVal i As Integer) As FvPoint
            Get
                Return m_Points(i)
            End Get
        End Property
    End Class
End Namespace
