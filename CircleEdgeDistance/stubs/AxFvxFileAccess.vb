' Stand-in for the FvxFileAccess ActiveX control (Windows COM, which this machine lacks): reads an
' uncompressed BMP into an AxFvxImage and writes an 8-bit image as an 8-bit gray BMP. The error
' codes are this stand-in's own.
Namespace AxFVXCOMFILEACCESSLib
    Public Class AxFvxFileAccess
        Inherits StubControl

        Private Const ERR_LOAD As Integer = 2001
        Private Const ERR_SAVE As Integer = 2002

        Public Property FilePath As String

        Public Sub LoadBitmap(ByVal image As Object)
            m_intErrNumber = 0
            Try
                ReadBitmap(FilePath, image)
            Catch ex As Exception
                Throw Failure(ERR_LOAD)
            End Try
        End Sub

        Public Sub SaveBitmap(ByVal image As Object)
            m_intErrNumber = 0
            Try
                WriteBitmap(FilePath, image)
            Catch ex As Exception
                Throw Failure(ERR_SAVE)
            End Try
        End Sub

        ' An 8-bit BMP whose palette is all gray loads as monochrome, each pixel its gray level;
        ' any other keeps its bit depth, monochrome only with a gray palette, and its raw pixels.
        Friend Shared Sub ReadBitmap(ByVal strPath As String, ByVal image As AxFvxImage)
            Dim bytFile() As Byte = System.IO.File.ReadAllBytes(strPath)
            Dim intOffset As Integer = BitConverter.ToInt32(bytFile, 10)
            Dim intWidth As Integer = BitConverter.ToInt32(bytFile, 18)
            Dim intHeight As Integer = BitConverter.ToInt32(bytFile, 22)
            Dim intBitPerPixel As Integer = BitConverter.ToInt16(bytFile, 28)
            Dim intCompression As Integer = BitConverter.ToInt32(bytFile, 30)
            Dim intColors As Integer = BitConverter.ToInt32(bytFile, 46)
            Dim bytGray(255) As Byte
            Dim blnGray As Boolean = intBitPerPixel <= 8
            Dim i As Integer

            ' Rows as they are stored: BI_RGB, or BI_BITFIELDS with its masks before the pixels.
            If bytFile(0) <> AscW("B"c) Or bytFile(1) <> AscW("M"c) Or (intCompression <> 0 And intCompression <> 3) Then
                Throw New System.IO.InvalidDataException("not an uncompressed BMP")
            End If
            If intColors = 0 Then intColors = 1 << intBitPerPixel
            For i = 0 To If(blnGray, intColors - 1, -1)
                Dim intEntry As Integer = 14 + BitConverter.ToInt32(bytFile, 14) + i * 4
                bytGray(i) = bytFile(intEntry + 2)
                If bytFile(intEntry) <> bytFile(intEntry + 1) Or bytFile(intEntry + 1) <> bytFile(intEntry + 2) Then blnGray = False
            Next

            image.BitPerPixel = intBitPerPixel
            image.ImageType = If(blnGray, FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_TYPE_MONOCHROME, FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_TYPE_COLOR)
            image.ImageWidth = intWidth
            image.ImageHeight = Math.Abs(intHeight)

            ' Rows are padded to 4 bytes and stored bottom-up unless the height is negative.
            Dim intFileStride As Integer = ((intWidth * intBitPerPixel + 31) \ 32) * 4
            For i = 0 To image.ImageHeight - 1
                Array.Copy(bytFile, intOffset + If(intHeight > 0, image.ImageHeight - 1 - i, i) * intFileStride, _
                           image.m_bytData, i * image.Stride, image.Stride)
            Next
            If blnGray And intBitPerPixel = 8 Then
                For i = 0 To image.m_bytData.Length - 1
                    image.m_bytData(i) = bytGray(image.m_bytData(i))
                Next
            End If
        End Sub

        Private Shared Sub WriteBitmap(ByVal strPath As String, ByVal image As AxFvxImage)
            Dim intFileStride As Integer = ((image.ImageWidth + 3) \ 4) * 4
            Dim i As Integer

            Using writer As New System.IO.BinaryWriter(System.IO.File.Create(strPath))
                ' BITMAPFILEHEADER, BITMAPINFOHEADER and a gray palette of 256 entries
                writer.Write(New Byte() {AscW("B"c), AscW("M"c)})
                writer.Write(1078 + intFileStride * image.ImageHeight)
                writer.Write(0)
                writer.Write(1078)
                writer.Write(40)
                writer.Write(image.ImageWidth)
                writer.Write(image.ImageHeight)
                writer.Write(CShort(1))
                writer.Write(CShort(8))
                writer.Write(0)
                writer.Write(intFileStride * image.ImageHeight)
                writer.Write(0)
                writer.Write(0)
                writer.Write(256)
                writer.Write(0)
                For i = 0 To 255
                    writer.Write(New Byte() {i, i, i, 0})
                Next
                For i = image.ImageHeight - 1 To 0 Step -1
                    writer.Write(image.m_bytData, i * image.ImageWidth, image.ImageWidth)
                    writer.Write(New Byte(intFileStride - image.ImageWidth - 1) {})
                Next
            End Using
        End Sub
    End Class
End Namespace
