''' <summary>
''' Passes the generic ToxX file names straight to the base loaders, with no instrument-specific
''' file and no fallback. The base caches each image, and one shared instance is exposed through
''' Instance.
''' </summary>
Public Class LoadImagesSAFEMTX
    Inherits LoadImagesToxX

    
    Public Overridable Overloads Function Comm() As System.Drawing.Image
        ' There is no Try here, so a missing or unreadable ToxX-Comm.gif reaches the caller as the
        ' Image.FromFile exception.
        Return MyBase.Comm("ToxX-Comm.gif")
    End Function

    Public Overridable Overloads Function Fault() As System.Drawing.Image
        Return MyBase.Fault("ToxX-Fault.gif")
    End Function

    Public Overridable Overloads Function Alarm() As System.Drawing.Image
        Return MyBase.Alarm("ToxX-Alarm.gif")
    End Function

    Public Overridable Overloads Function Ack() As System.Drawing.Image
        Return MyBase.Ack("ToxX-Ack.gif")
    End Function

    Public Overridable Overloads Function Disabled() As System.Drawing.Image
        Return MyBase.Disabled("ToxX-Disabled.gif")
    End Function

    Public Overridable Overloads Function Enabled() As System.Drawing.Image
        Return MyBase.Enabled("ToxX-Enabled.gif")
    End Function

    Public Overridable Overloads Function Detail() As System.Drawing.Image
        Return MyBase.Detail("ToxX-Detail.gif")
    End Function


    ''' <summary>
    ''' Single shared instance, built once by the shared initializer.
    ''' </summary>
    Private Shared m_instance As LoadImagesSAFEMTX = new LoadImagesSAFEMTX()

    Public Shared ReadOnly Property Instance() As LoadImagesSAFEMTX
        Get
            Return m_instance
        End Get
    End Property
End Class
