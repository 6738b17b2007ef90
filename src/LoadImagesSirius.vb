' Gets status images for this device family by requesting each state's family GIF from the base
' class and falling back to the ToxX GIF of the same state on any exception, all through one
' shared instance.
Option Strict On
Option Explicit On

Public Class LoadImagesSirius
    Inherits LoadImagesToxX
    ''' <summary>
    ''' Created during shared initialisation and returned by every Instance call, although the
    ''' implicit public constructor allows further instances.
    ''' </summary>
    Private Shared m_instance As New LoadImagesSirius

    ''' <summary>
    ''' A failed request for the family file, whatever the exception, is repeated with the ToxX
    ''' file, and an exception from that call reaches the caller.
    ''' </summary>
    Public Overridable Shadows Function Comm() As System.Drawing.Image
        Try
            Return MyBase.Comm("Sirius-Comm.gif")
        Catch
            Return MyBase.Comm("ToxX-Comm.gif")
        End Try
    End Function

    Public Overridable Shadows Function Fault() As System.Drawing.Image
        Try
            Return MyBase.Fault("Sirius-Fault.gif")
        Catch
            Return MyBase.Fault("ToxX-Fault.gif")
        End Try
    End Function

    Public Overridable Shadows Function Alarm() As System.Drawing.Image
        Try
            Return MyBase.Alarm("Sirius-Alarm.gif")
        Catch
            Return MyBase.Alarm("ToxX-Alarm.gif")
        End Try
    End Function

    Public Overridable Shadows Function Ack() As System.Drawing.Image
        Try
            Return MyBase.Ack("Sirius-Ack.gif")
        Catch
            Return MyBase.Ack("ToxX-Ack.gif")
        End Try
    End Function

    Public Overridable Shadows Function Disabled() As System.Drawing.Image
        Try
            Return MyBase.Disabled("Sirius-Disabled.gif")
        Catch
            Return MyBase.Disabled("ToxX-Disabled.gif")
        End Try
    End Function

    Public Overridable Shadows Function Enabled() As System.Drawing.Image
        Try
            Return MyBase.Enabled("Sirius-Enabled.gif")
        Catch
            Return MyBase.Enabled("ToxX-Enabled.gif")
        End Try
    End Function

    ''' <summary>
    ''' Shadows hides the base Detail overloads by name, so through this type only the parameterless
    ''' Detail can be called.
    ''' </summary>
    Public Overridable Shadows Function Detail() As System.Drawing.Image
        Try
            Return MyBase.Detail("Sirius-Detail.gif")
        Catch
            Return MyBase.Detail("ToxX-Detail.gif")
        End Try
    End Function

    Public Shared ReadOnly Property Instance() As LoadImagesSirius
        Get
            Return m_instance
        End Get
    End Property
End Class
