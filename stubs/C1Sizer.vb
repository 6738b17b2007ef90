' Stand-in for the ComponentOne C1SizerLight component, which no registry serves. Once auto-resize
' is on, each change of the form's client size scales every control's bounds and font in
' proportion to the size the form had when auto-resize began. Controls are visited parent first,
' each container's children from the last added to the first; ResizingControl (ResizingFont for
' the font) is raised for each one before it is scaled, and a handler that sets Cancel keeps it as
' it is.
Namespace C1.Win.C1Sizer

    Public Class C1SizerLightEventArgs
        Inherits EventArgs

        Public ReadOnly Control As Control
        Public Cancel As Boolean

        Public Sub New(ByVal control As Control)
            Me.Control = control
        End Sub
    End Class

    Public Delegate Sub C1SizerLightEventHandler(ByVal sender As Object, ByVal e As C1SizerLightEventArgs)

    Public Class C1SizerLight
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Event ResizingControl As C1SizerLightEventHandler
        Public Event ResizingFont As C1SizerLightEventHandler

        Private m_form As Form
        Private m_initializing As Boolean
        Private m_baseSize As Size
        Private ReadOnly m_controls As New List(Of Control)
        Private ReadOnly m_bounds As New Dictionary(Of Control, Rectangle)
        Private ReadOnly m_fonts As New Dictionary(Of Control, Font)

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            m_initializing = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            m_initializing = False
            If m_form IsNot Nothing Then Capture()
        End Sub

        Public Sub SetAutoResize(ByVal form As Form, ByVal value As Boolean)
            If m_form IsNot Nothing Then RemoveHandler m_form.ClientSizeChanged, AddressOf Form_ClientSizeChanged
            m_form = Nothing
            m_controls.Clear()
            If Not value Then Return
            m_form = form
            AddHandler form.ClientSizeChanged, AddressOf Form_ClientSizeChanged
            If Not m_initializing Then Capture()
        End Sub

        Private Sub Capture()
            m_baseSize = m_form.ClientSize
            m_controls.Clear()
            Add(m_form)
        End Sub

        Private Sub Add(ByVal parent As Control)
            For i As Integer = parent.Controls.Count - 1 To 0 Step -1
                Dim c As Control = parent.Controls(i)
                m_controls.Add(c)
                m_bounds(c) = c.Bounds
                m_fonts(c) = c.Font
                Add(c)
            Next
        End Sub

        Private Sub Form_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim size As Size = m_form.ClientSize
            If m_controls.Count = 0 Or size.Width = 0 Or size.Height = 0 Then Return
            Dim sx As Double = size.Width / m_baseSize.Width
            Dim sy As Double = size.Height / m_baseSize.Height
            For Each c As Control In m_controls
                Dim args As New C1SizerLightEventArgs(c)
                RaiseEvent ResizingControl(Me, args)
                If Not args.Cancel Then
                    Dim b As Rectangle = m_bounds(c)
                    c.Bounds = New Rectangle(CInt(b.X * sx), CInt(b.Y * sy), CInt(b.Width * sx), CInt(b.Height * sy))
                End If
                args = New C1SizerLightEventArgs(c)
                RaiseEvent ResizingFont(Me, args)
                If Not args.Cancel Then
                    Dim f As Font = m_fonts(c)
                    c.Font = New Font(f.FontFamily, CSng(f.Size * Math.Min(sx, sy)), f.Style, f.Unit)
                End If
            Next
        End Sub
    End Class

End Namespace
