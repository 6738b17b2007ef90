''' <summary>
''' Provides the QRAE/Plus images by calling the ToxX base loaders with QRAEPlus-prefixed file
''' names. Whenever the base throws, typically because that file cannot be loaded, the call retries
''' with the generic ToxX file of the same kind. Whichever image loads first is cached by the base
''' and returned on every later call. A single shared instance is exposed through Instance.
''' </summary>
Public Class LoadImagesQRAEPlus
    Inherits LoadImagesToxX


    Public Overridable Overloads Function Comm() As System.Drawing.Image
        Try
            Return MyBase.Comm("QRAEPlus-Comm.gif")
        Catch
            ' The first attempt left the base Comm field Nothing, so the ToxX file is loaded here.
            ' If this file also fails, the exception reaches the caller.
            Return MyBase.Comm("ToxX-Comm.gif")
        End Try
    End Function

    Public Overridable Overloads Function Fault() As System.Drawing.Image
        Try
            Return MyBase.Fault("QRAEPlus-Fault.gif")
        Catch
            Return MyBase.Fault("ToxX-Fault.gif")
        End Try
    End Function

    Public Overridable Overloads Function Alarm() As System.Drawing.Image
        Try
            Return MyBase.Alarm("QRAEPlus-Alarm.gif")
        Catch
            Return MyBase.Alarm("ToxX-Alarm.gif")
        End Try
    End Function

    Public Overridable Overloads Function Ack() As System.Drawing.Image
        Try
            Return MyBase.Ack("QRAEPlus-Ack.gif")
        Catch
            Return MyBase.Ack("ToxX-Ack.gif")
        End Try
    End Function

    Public Overridable Overloads Function Disabled() As System.Drawing.Image
        Try
            Return MyBase.Disabled("QRAEPlus-Disabled.gif")
        Catch
            Return MyBase.Disabled("ToxX-Disabled.gif")
        End Try
    End Function

    Public Overridable Overloads Function Enabled() As System.Drawing.Image
        Try
            Return MyBase.Enabled("QRAEPlus-Enabled.gif")
        Catch
            Return MyBase.Enabled("ToxX-Enabled.gif")
        End Try
    End Function

    Public Overridable Overloads Function Detail() As System.Drawing.Image
        Try
            Return MyBase.Detail("QRAEPlus-Detail.gif")
        Catch
            ' Same fallback as the other kinds: the generic Detail image stands in for a missing
            ' QRAEPlus one.
            Return MyBase.Detail("ToxX-Detail.gif")
        End Try
    End Function



    ''' <summary>
    ''' Shared singleton, created when the class is first used.
    ''' </summary>
    Private Shared m_instance As LoadImagesQRAEPlus = new LoadImagesQRAEPlus()

    Public Shared ReadOnly Property Instance() As LoadImagesQRAEPlus
        Get
            Return m_instance
        End Get
    End Property
End Class
