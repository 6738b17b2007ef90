' Loads this family's status images by first requesting each state's family-named GIF from the
' base class and, whenever that throws, the ToxX GIF for the same state, all through one shared
' instance.
Option Strict On
Option Explicit On

Public Class LoadImagesMiniRAE2000
    Inherits LoadImagesToxX
    ''' <summary>
    ''' Initialised with the class's shared members, and every Instance read returns this same
    ''' object, though the public default constructor can still make more.
    ''' </summary>
    Private Shared m_instance As New LoadImagesMiniRAE2000

    ''' <summary>
    ''' Each image method follows this shape, where a failed family-file request of any kind is
    ''' retried with the ToxX file, and a second failure propagates.
    ''' </summary>
    Public Overridable Shadows Function Comm() As System.Drawing.Image
        Try
            Return MyBase.Comm("MiniRAE2000-Comm.gif")
        Catch
            Return MyBase.Comm("ToxX-Comm.gif")
        End Try
    End Function

    Public Overridable Shadows Function Fault() As System.Drawing.Image
        Try
            Return MyBase.Fault("MiniRAE2000-Fault.gif")
        Catch
            Return MyBase.Fault("ToxX-Fault.gif")
        End Try
    End Function

    Public Overridable Shadows Function Alarm() As System.Drawing.Image
        Try
            Return MyBase.Alarm("MiniRAE2000-Alarm.gif")
        Catch
            Return MyBase.Alarm("ToxX-Alarm.gif")
        End Try
    End Function

    ''' <summary>
    ''' Shadows hides every base overload named Ack, leaving only this form visible through a
    ''' reference of this type.
    ''' </summary>
    Public Overridable Shadows Function Ack() As System.Drawing.Image
        Try
            Return MyBase.Ack("MiniRAE2000-Ack.gif")
        Catch
            Return MyBase.Ack("ToxX-Ack.gif")
        End Try
    End Function

    Public Overridable Shadows Function Disabled() As System.Drawing.Image
        Try
            Return MyBase.Disabled("MiniRAE2000-Disabled.gif")
        Catch
            Return MyBase.Disabled("ToxX-Disabled.gif")
        End Try
    End Function

    Public Overridable Shadows Function Enabled() As System.Drawing.Image
        Try
            Return MyBase.Enabled("MiniRAE2000-Enabled.gif")
        Catch
            Return MyBase.Enabled("ToxX-Enabled.gif")
        End Try
    End Function

    Public Overridable Shadows Function Detail() As System.Drawing.Image
        Try
            Return MyBase.Detail("MiniRAE2000-Detail.gif")
        Catch
            Return MyBase.Detail("ToxX-Detail.gif")
        End Try
    End Function

    Public Shared ReadOnly Property Instance() As LoadImagesMiniRAE2000
        Get
            Return m_instance
        End Get
    End Property
End Class
