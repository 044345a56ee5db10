' Stand-in for the FvxImage ActiveX control (Windows COM, which this machine lacks): an image in
' memory, its rows one after another, each (ImageWidth * BitPerPixel + 7) \ 8 bytes long. The other
' controls are handed it through GetOcx().
Namespace FVXCOMIMAGELib
    Public Enum FVXIMAGE_IMAGE_TYPE
        FVXIMAGE_TYPE_MONOCHROME = 0
        FVXIMAGE_TYPE_COLOR = 1
    End Enum
End Namespace

Namespace AxFVXCOMIMAGELib
    Public Class AxFvxImage
        Inherits StubControl

        Private m_intBitPerPixel As Integer = 8
        Private m_ImageType As FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE = FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_TYPE_MONOCHROME
        Private m_intImageWidth As Integer = 512
        Private m_intImageHeight As Integer = 480
        Friend m_bytData() As Byte

        Public Sub New()
            Clear()
        End Sub

        Public Function GetOcx() As Object
            Return Me
        End Function

        ' Setting any of the four gives a blank image of the new form.
        Public Property BitPerPixel As Integer
            Get
                Return m_intBitPerPixel
            End Get
            Set(ByVal value As Integer)
                m_intBitPerPixel = value
                Clear()
            End Set
        End Property

        Public Property ImageType As FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE
            Get
                Return m_ImageType
            End Get
            Set(ByVal value As FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE)
                m_ImageType = value
                Clear()
            End Set
        End Property

        Public Property ImageWidth As Integer
            Get
                Return m_intImageWidth
            End Get
            Set(ByVal value As Integer)
                m_intImageWidth = value
                Clear()
            End Set
        End Property

        Public Property ImageHeight As Integer
            Get
                Return m_intImageHeight
            End Get
            Set(ByVal value As Integer)
                m_intImageHeight = value
                Clear()
            End Set
        End Property

        Friend ReadOnly Property Stride As Integer
            Get
                Return (m_intImageWidth * m_intBitPerPixel + 7) \ 8
            End Get
        End Property

        Private Sub Clear()
            m_bytData = New Byte(Stride * m_intImageHeight - 1) {}
        End Sub
    End Class
End Namespace
