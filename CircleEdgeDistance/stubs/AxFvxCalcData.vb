' Stand-in for the FvxCalcData ActiveX control (Windows COM, which this machine lacks): fits a circle
' to the points set at index 0, robustly, so that a stray point does not pull it.
Namespace AxFVXCOMCALCDATALib
    Public Class AxFvxCalcData
        Inherits StubControl

        Private Const ERR_PARAMETER As Integer = 1605
        Private Const ERR_NULL As Integer = 1607
        Private Const ERR_CANNOT_CALC As Integer = 1650

        Private m_PointSets As New Dictionary(Of Integer, List(Of FvPoint))
        Private m_Circle As New FvCircle

        Public Sub SetPoint(ByVal intIndex As Integer, ByVal pointGroup As FvPointGroup)
            m_intErrNumber = 0
            m_PointSets(intIndex) = New List(Of FvPoint)(pointGroup.m_Points)
        End Sub

        ' A least-squares fit to start, then reweighted with Tukey's biweight until it settles: a point
        ' farther than dblWeight pixels from the circle no longer counts.
        Public Sub CalcCircle_Robust(ByVal intCount As Integer, ByVal dblWeight As Double)
            m_intErrNumber = 0
            If Not m_PointSets.ContainsKey(0) Then Throw Failure(ERR_NULL)
            Dim points As List(Of FvPoint) = m_PointSets(0)
            If dblWeight <= 0 Or intCount > points.Count Then Throw Failure(ERR_PARAMETER)

            Dim dblWeights(intCount - 1) As Double
            Dim circle As FvCircle = Nothing
            Dim intIteration, i As Integer
            For i = 0 To intCount - 1
                dblWeights(i) = 1
            Next
            For intIteration = 1 To 100
                Dim fitted As FvCircle = FitCircle(points, dblWeights)
                If fitted Is Nothing Then Throw Failure(ERR_CANNOT_CALC)
                Dim blnSettled As Boolean = circle IsNot Nothing AndAlso Math.Abs(fitted.x - circle.x) + Math.Abs(fitted.y - circle.y) + Math.Abs(fitted.radius - circle.radius) < 0.000001
                circle = fitted
                If blnSettled Then Exit For
                For i = 0 To intCount - 1
                    Dim dblResidual As Double = (Math.Sqrt((points(i).x - circle.x) ^ 2 + (points(i).y - circle.y) ^ 2) - circle.radius) / dblWeight
                    dblWeights(i) = If(Math.Abs(dblResidual) < 1, (1 - dblResidual ^ 2) ^ 2, 0)
                Next
            Next
            m_Circle = circle
        End Sub

        Public Sub CalcCircle_GetResult(ByVal circle As FvCircle)
            circle.CopyFrom(m_Circle)
        End Sub

        ' Weighted algebraic fit of x^2 + y^2 + D x + E y + F = 0 about the points' mean, solved by
        ' Cramer's rule. Nothing when fewer than three points count or they lie on one line.
        Private Shared Function FitCircle(ByVal points As List(Of FvPoint), ByVal dblWeights() As Double) As FvCircle
            Dim dblMeanX, dblMeanY, Sw, Sx, Sy, Sxx, Sxy, Syy, Sz, Sxz, Syz As Double
            Dim intUsed, i As Integer
            For i = 0 To dblWeights.Length - 1
                dblMeanX += points(i).x / dblWeights.Length
                dblMeanY += points(i).y / dblWeights.Length
            Next
            For i = 0 To dblWeights.Length - 1
                Dim w As Double = dblWeights(i)
                Dim dx As Double = points(i).x - dblMeanX
                Dim dy As Double = points(i).y - dblMeanY
                Dim z As Double = dx * dx + dy * dy
                If w > 0 Then intUsed += 1
                Sw += w : Sx += w * dx : Sy += w * dy : Sz += w * z
                Sxx += w * dx * dx : Sxy += w * dx * dy : Syy += w * dy * dy
                Sxz += w * dx * z : Syz += w * dy * z
            Next

            Dim dblDet As Double = Det3(Sxx, Sxy, Sx, Sxy, Syy, Sy, Sx, Sy, Sw)
            If intUsed < 3 OrElse Math.Abs(dblDet) <= 0.000000000001 * (Sxx + Syy) ^ 2 * Sw Then
                Return Nothing
            End If
            Dim D As Double = Det3(-Sxz, Sxy, Sx, -Syz, Syy, Sy, -Sz, Sy, Sw) / dblDet
            Dim E As Double = Det3(Sxx, -Sxz, Sx, Sxy, -Syz, Sy, Sx, -Sz, Sw) / dblDet
            Dim F As Double = Det3(Sxx, Sxy, -Sxz, Sxy, Syy, -Syz, Sx, Sy, -Sz) / dblDet
            Return New FvCircle With {.x = dblMeanX - D / 2, .y = dblMeanY - E / 2, .radius = Math.Sqrt(D * D / 4 + E * E / 4 - F)}
        End Function

        Private Shared Function Det3(ByVal a As Double, ByVal b As Double, ByVal c As Double, _
                                     ByVal d As Double, ByVal e As Double, ByVal f As Double, _
                                     ByVal g As Double, ByVal h As Double, ByVal i As Double) As Double
            Return a * (e * i - f * h) - b * (d * i - f * g) + c * (d * h - e * g)
        End Function
    End Class
End Namespace
