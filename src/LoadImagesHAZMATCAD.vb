' Supplies status images for one device family by trying that family's own GIF for each state and
' falling back to the matching ToxX GIF, with callers reaching it through one shared instance.
Option Strict On
Option Explicit On

Public Class LoadImagesHAZMATCAD
    Inherits LoadImagesToxX
    ''' <summary>
    ''' Created when the class's shared members initialise and returned by every Instance call,
    ''' although the implicit public constructor still allows other instances.
    ''' </summary>
    Private Shared m_instance As New LoadImagesHAZMATCAD

    ''' <summary>
    ''' If the base call with this family's file name throws any exception, the request is retried
    ''' with the ToxX file of the same suffix, and a failure there reaches the caller.
    ''' </summary>
    Public Overridable Shadows Function Comm() As System.Drawing.Image
        Try
            Return MyBase.Comm("HAZMATCAD-Comm.gif")
        Catch
            Return MyBase.Comm("ToxX-Comm.gif")
        End Try
    End Function

    ''' <summary>
    ''' Shadows hides the base Fault overloads by name, so only this parameterless form is reachable
    ''' through this type.
    ''' </summary>
    Public Overridable Shadows Function Fault() As System.Drawing.Image
        Try
            Return MyBase.Fault("HAZMATCAD-Fault.gif")
        Catch
            Return MyBase.Fault("ToxX-Fault.gif")
        End Try
    End Function

    Public Overridable Shadows Function Alarm() As System.Drawing.Image
        Try
            Return MyBase.Alarm("HAZMATCAD-Alarm.gif")
        Catch
            Return MyBase.Alarm("ToxX-Alarm.gif")
        End Try
    End Function

    Public Overridable Shadows Function Ack() As System.Drawing.Image
        Try
            Return MyBase.Ack("HAZMATCAD-Ack.gif")
        Catch
            Return MyBase.Ack("ToxX-Ack.gif")
        End Try
    End Function

    Public Overridable Shadows Function Disabled() As System.Drawing.Image
        Try
            Return MyBase.Disabled("HAZMATCAD-Disabled.gif")
        Catch
            Return MyBase.Disabled("ToxX-Disabled.gif")
        End Try
    End Function

    Public Overridable Shadows Function Enabled() As System.Drawing.Image
        Try
            Return MyBase.Enabled("HAZMATCAD-Enabled.gif")
        Catch
            Return MyBase.Enabled("ToxX-Enabled.gif")
        End Try
    End Function

    Public Overridable Shadows Function Detail() As System.Drawing.Image
        Try
            Return MyBase.Detail("HAZMATCAD-Detail.gif")
        Catch
            Return MyBase.Detail("ToxX-Detail.gif")
        End Try
    End Function

    Public Shared ReadOnly Property Instance() As LoadImagesHAZMATCAD
        Get
            Return m_instance
        End Get
    End Property
End Class
