' Stand-in for the FvxVideo ActiveX control, a capture device that this machine lacks. Its
' configuration file (VideoConfFile) holds one line: the path of an 8-bit gray BMP, relative to the
' file's folder, that stands for what the camera sees; every grab reads that frame anew. The error
' codes are this stand-in's own.
Namespace AxFVXCOMVIDEOLib
    Public Class AxFvxVideo
        Inherits StubControl

        Private Const ERR_OPEN As Integer = 3001
        Private Const ERR_NOT_OPEN As Integer = 3002
        Private Const ERR_GRAB As Integer = 3003

        ' Nothing while the device is closed.
        Private m_strFramePath As String
        Private m_Frame As AxFvxImage

        Public Property VideoConfFile As String

        Public Sub OpenDevice()
            m_intErrNumber = 0
            Try
                Dim strFolder As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(VideoConfFile))
                m_strFramePath = System.IO.Path.Combine(strFolder, System.IO.File.ReadAllLines(VideoConfFile)(0).Trim())
                m_Frame = ReadFrame()
            Catch ex As Exception
                m_strFramePath = Nothing
                Throw Failure(ERR_OPEN)
            End Try
        End Sub

        ' Makes the image 8-bit monochrome at the frame's size.
        Public Sub ChangeImageSize(ByVal ocxImage As Object)
            Dim image As AxFvxImage = ocxImage
            image.BitPerPixel = 8
            image.ImageType = FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_TYPE_MONOCHROME
            image.ImageWidth = m_Frame.ImageWidth
            image.ImageHeight = m_Frame.ImageHeight
        End Sub

        Public Sub GrabSync(ByVal ocxImage As Object)
            m_intErrNumber = 0
            If m_strFramePath Is Nothing Then Throw Failure(ERR_NOT_OPEN)
            Try
                Dim image As AxFvxImage = ocxImage
                m_Frame = ReadFrame()
                Array.Copy(m_Frame.m_bytData, image.m_bytData, m_Frame.m_bytData.Length)
            Catch ex As Exception
                Throw Failure(ERR_GRAB)
            End Try
        End Sub

        Public Sub CloseDevice()
            m_strFramePath = Nothing
        End Sub

        Private Function ReadFrame() As AxFvxImage
            Dim frame As New AxFvxImage
            AxFVXCOMFILEACCESSLib.AxFvxFileAccess.ReadBitmap(m_strFramePath, frame)
            If frame.BitPerPixel <> 8 Then Throw New System.IO.InvalidDataException("not an 8-bit frame")
            Return frame
        End Function
    End Class
End Namespace
