' Stand-in for the FvxDisplayEx ActiveX control, a renderer that this machine lacks: a plain
' control that paints the last 8-bit image handed to DrawImage at 1:1 from its top-left corner and,
' over it, every figure drawn since the last ClearOverlay in the pen colour it was drawn with.
Namespace AxFVXCOMDISPLAYEXLib
    Public Class AxFvxDisplayEx
        Inherits StubControl

        Private m_bmpImage As Bitmap
        Private m_Overlay As New List(Of Action(Of Graphics))

        Public Property PenColor As Color

        Public Sub New()
            Me.Visible = True
            Me.BackColor = Color.Black
            Me.DoubleBuffered = True
            Me.ResizeRedraw = True
        End Sub

        Public Sub CreateDisplay()
            Invalidate()
        End Sub

        ' Takes a copy of the image, as it is now.
        Public Sub DrawImage(ByVal ocxImage As Object)
            Dim image As AxFvxImage = ocxImage
            Dim intPixels(image.ImageWidth * image.ImageHeight - 1) As Integer
            Dim i As Integer
            For i = 0 To intPixels.Length - 1
                intPixels(i) = Color.FromArgb(image.m_bytData(i), image.m_bytData(i), image.m_bytData(i)).ToArgb()
            Next
            m_bmpImage = New Bitmap(image.ImageWidth, image.ImageHeight, Imaging.PixelFormat.Format32bppArgb)
            Dim bmpData As Imaging.BitmapData = m_bmpImage.LockBits(New Rectangle(Point.Empty, m_bmpImage.Size), Imaging.ImageLockMode.WriteOnly, m_bmpImage.PixelFormat)
            Runtime.InteropServices.Marshal.Copy(intPixels, 0, bmpData.Scan0, intPixels.Length)
            m_bmpImage.UnlockBits(bmpData)
            Invalidate()
        End Sub

        Public Sub ClearOverlay()
            m_Overlay.Clear()
            Invalidate()
        End Sub

        ' Draws an FvCircle or an FvLineSegment; the figure is read now, so the caller may reuse it.
        Public Sub DrawData(ByVal intLayer As Integer, ByVal figure As Object)
            Dim pen As New Pen(PenColor)
            If TypeOf figure Is FvCircle Then
                Dim circle As FvCircle = figure
                Dim rect As New RectangleF(circle.x - circle.radius, circle.y - circle.radius, 2 * circle.radius, 2 * circle.radius)
                m_Overlay.Add(Sub(g) g.DrawEllipse(pen, rect))
            Else
                Dim line As FvLineSegment = figure
                Dim ptStart As New PointF(line.xs, line.ys)
                Dim ptEnd As New PointF(line.xe, line.ye)
                m_Overlay.Add(Sub(g) g.DrawLine(pen, ptStart, ptEnd))
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_bmpImage IsNot Nothing Then
                e.Graphics.DrawImageUnscaled(m_bmpImage, 0, 0)
            End If
            For Each drawFigure As Action(Of Graphics) In m_Overlay
                drawFigure(e.Graphics)
            Next
        End Sub
    End Class
End Namespace
