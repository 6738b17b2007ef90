''' <summary>
''' Base for the ToxX-style image sets, holding one cached image for each of seven kinds. Each
''' protected loader rejects an empty name, loads the file from AppPath only while its field is
''' Nothing, and returns the cached image. The file name therefore matters only until one load
''' succeeds. Derived classes wrap these loaders in parameterless public overloads. Dispose releases
''' the cached images once, guarded by the AlreadyDisposed flag.
''' </summary>
Public MustInherit Class LoadImagesToxX
    Inherits LoadImages

    ''' <summary>
    ''' Each field is filled by the first successful load of its kind and reused after that. Dispose
    ''' releases whichever fields are set.
    ''' </summary>
    Private m_imageComm As System.Drawing.Image = Nothing
    Private m_imageFault As System.Drawing.Image = Nothing
    Private m_imageAlarm As System.Drawing.Image = Nothing
    Private m_imageAck As System.Drawing.Image = Nothing
    Private m_imageDisabled As System.Drawing.Image = Nothing
    Private m_imageEnabled As System.Drawing.Image = Nothing
    Private m_imageDetail As System.Drawing.Image = Nothing

    ''' <summary>
    ''' Declared Shadows, so it hides any inherited Dispose of this signature instead of overriding
    ''' it. A call made through a LoadImages-typed reference does not reach this method.
    ''' </summary>
    Protected Overridable Shadows Sub Dispose(ByVal isDisposing As Boolean)
        ' Second and later calls return at once, so no image is disposed twice.
        If AlreadyDisposed Then
            Exit Sub
        End If

        ' When isDisposing is False, only the flag is set and the images are left alone.
        If isDisposing Then
            ' Release unmanaged resources.
            If m_imageComm IsNot Nothing Then m_imageComm.Dispose()
            If m_imageFault IsNot Nothing Then m_imageFault.Dispose()
            If m_imageAlarm IsNot Nothing Then m_imageAlarm.Dispose()
            If m_imageAck IsNot Nothing Then m_imageAck.Dispose()
            If m_imageDisabled IsNot Nothing Then m_imageDisabled.Dispose()
            If m_imageEnabled IsNot Nothing Then m_imageEnabled.Dispose()
            If m_imageDetail IsNot Nothing Then m_imageDetail.Dispose()
        End If

        ' Note that this is not thread safe.
        AlreadyDisposed = True
    End Sub

    ''' <summary>
    ''' Example: Comm("A.gif") loads A.gif. A later Comm("B.gif") still returns the A.gif image
    ''' because the field is already set.
    ''' </summary>
    Protected Overridable Function Comm(ByVal fileName As String) As System.Drawing.Image
        ' In Visual Basic a Nothing string compares equal to String.Empty, so a Nothing name also
        ' throws here, before any file access.
        If fileName = String.Empty Then
            Throw New IO.FileLoadException(String.Format("A {0} image file name must be specified", "Comm"))
        End If

        If m_imageComm Is Nothing Then
            ' Image.FromFile throws on a missing or invalid file and leaves the field Nothing. The
            ' derived classes rely on this for their fallback. A loaded image keeps its file
            ' locked until it is disposed.
            m_imageComm = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, fileName))
        End If
        Return m_imageComm
    End Function

    Protected Overridable Function Fault(ByVal fileName As String) As System.Drawing.Image
        If fileName = String.Empty Then
            Throw New IO.FileLoadException(String.Format("A {0} image file name must be specified", "Fault"))
        End If

        If m_imageFault Is Nothing Then
            m_imageFault = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, fileName))
        End If
        Return m_imageFault
    End Function

    ''' <summary>
    ''' Same check, load-once and cache pattern as Comm, applied to the alarm image.
    ''' </summary>
    Protected Overridable Function Alarm(ByVal fileName As String) As System.Drawing.Image
        If fileName = String.Empty Then
            Throw New IO.FileLoadException(String.Format("An {0} image file name must be specified", "Alarm"))
        End If

        If m_imageAlarm Is Nothing Then
            m_imageAlarm = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, fileName))
        End If
        Return m_imageAlarm
    End Function

    Protected Overridable Function Ack(ByVal fileName As String) As System.Drawing.Image
        If fileName = String.Empty Then
            Throw New IO.FileLoadException(String.Format("An {0} image file name must be specified", "Ack"))
        End If

        If m_imageAck Is Nothing Then
            m_imageAck = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, fileName))
        End If
        Return m_imageAck
    End Function

    Protected Overridable Function Disabled(ByVal fileName As String) As System.Drawing.Image
        If fileName = String.Empty Then
            Throw New IO.FileLoadException(String.Format("A {0} image file name must be specified", "Disabled"))
        End If

        If m_imageDisabled Is Nothing Then
            m_imageDisabled = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, fileName))
        End If
        Return m_imageDisabled
    End Function

    Protected Overridable Function Enabled(ByVal fileName As String) As System.Drawing.Image
        If fileName = String.Empty Then
            Throw New IO.FileLoadException(String.Format("An {0} image file name must be specified", "Enabled"))
        End If

        If m_imageEnabled Is Nothing Then
            m_imageEnabled = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, fileName))
        End If
        Return m_imageEnabled
    End Function

    ''' <summary>
    ''' The last kind follows the identical pattern. Its message uses "An" just as the other
    ''' vowel-named kinds do.
    ''' </summary>
    Protected Overridable Function Detail(ByVal fileName As String) As System.Drawing.Image
        If fileName = String.Empty Then
            Throw New IO.FileLoadException(String.Format("An {0} image file name must be specified", "Detail"))
        End If

        If m_imageDetail Is Nothing Then
            m_imageDetail = System.Drawing.Image.FromFile(IO.Path.Combine(AppPath, fileName))
        End If
        Return m_imageDetail
    End Function
End Class
