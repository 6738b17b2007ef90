''' <summary>
''' Lazily loads and caches the Prolinx images from AppPath: four numbered images plus the alarm and
''' disabled images. Prolinx maps a ProlinxNumber to one of the four private numbered properties.
''' The alarm and disabled images are public directly. One shared instance is created on first use.
''' </summary>
Public Class LoadImagesProlinx
    Inherits LoadImages

    ''' <summary>
    ''' Unknown is the default value (0). Prolinx returns Nothing for it.
    ''' </summary>
    Public Enum ProlinxNumber
        Unknown
        One
        Two
        Three
        Four
    End Enum

    ''' <summary>
    ''' Each field stays Nothing until its property first reads the file, then holds that image for
    ''' the life of the instance.
    ''' </summary>
    Private m_imageProlinx1 As System.Drawing.Image
    Private m_imageProlinx2 As System.Drawing.Image
    Private m_imageProlinx3 As System.Drawing.Image
    Private m_imageProlinx4 As System.Drawing.Image
    Private m_imageProlinxAlarm As System.Drawing.Image
    Private m_imageProlinxDisabled As System.Drawing.Image

    ''' <summary>
    ''' Image.FromFile throws if the file is missing or not an image. The field then stays Nothing,
    ''' so the next read tries the file again.
    ''' </summary>
    Private ReadOnly Property Prolinx1() As System.Drawing.Image
        Get
            If m_imageProlinx1 Is Nothing Then
                m_imageProlinx1 = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, "Prolinx1.gif"))
            End If
            Return m_imageProlinx1
        End Get
    End Property

    Private ReadOnly Property Prolinx2() As System.Drawing.Image
        Get
            If m_imageProlinx2 Is Nothing Then
                m_imageProlinx2 = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, "Prolinx2.gif"))
            End If
            Return m_imageProlinx2
        End Get
    End Property

    Private ReadOnly Property Prolinx3() As System.Drawing.Image
        Get
            If m_imageProlinx3 Is Nothing Then
                m_imageProlinx3 = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, "Prolinx3.gif"))
            End If
            Return m_imageProlinx3
        End Get
    End Property

    Private ReadOnly Property Prolinx4() As System.Drawing.Image
        Get
            If m_imageProlinx4 Is Nothing Then
                m_imageProlinx4 = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, "Prolinx4.gif"))
            End If
            Return m_imageProlinx4
        End Get
    End Property

    ''' <summary>
    ''' Cached the same way as the numbered images, but public.
    ''' </summary>
    Public ReadOnly Property Alarm() As System.Drawing.Image
        Get
            If m_imageProlinxAlarm Is Nothing Then
                m_imageProlinxAlarm = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, "Prolinx-Alarm.gif"))
            End If
            Return m_imageProlinxAlarm
        End Get
    End Property

    Public ReadOnly Property Disabled() As System.Drawing.Image
        Get
            If m_imageProlinxDisabled Is Nothing Then
                m_imageProlinxDisabled = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, "Prolinx-Disabled.gif"))
            End If
            Return m_imageProlinxDisabled
        End Get
    End Property

    ''' <summary>
    ''' Example: Three returns the Prolinx3 image, loading Prolinx3.gif on the first call. Unknown,
    ''' or any value outside One to Four, falls through to Nothing, so callers must check the
    ''' result.
    ''' </summary>
    Public Function Prolinx(ByVal number As ProlinxNumber) As System.Drawing.Image
        Select Case number
            Case ProlinxNumber.One
                Return Prolinx1
            Case ProlinxNumber.Two
                Return Prolinx2
            Case ProlinxNumber.Three
                Return Prolinx3
            Case ProlinxNumber.Four
                Return Prolinx4
        End Select
        Return Nothing
    End Function


    ''' <summary>
    ''' Created once by the shared initializer and reached only through Instance.
    ''' </summary>
    Private Shared m_instance As LoadImagesProlinx = new LoadImagesProlinx()

    Public Shared ReadOnly Property Instance() As LoadImagesProlinx
        Get
            Return m_instance
        End Get
    End Property
End Class
