' Abstract base that gives image loaders the folder holding this assembly and a Dispose pattern
' guarded by a disposed flag.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Reflection

Public MustInherit Class LoadImages
    Implements IDisposable

    Private m_alreadyDisposed As Boolean = False
    ''' <summary>
    ''' Computed for each instance at construction, from the executing assembly's location.
    ''' </summary>
    Private m_appPath As String = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)

    Public Overridable Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose( _
        ByVal isDisposing As Boolean)
        ' A repeated call returns here, so the flag is set only once, although derived classes can
        ' reset it through AlreadyDisposed.
        If (Me.m_alreadyDisposed) Then Return
        If isDisposing Then
        End If
        m_alreadyDisposed = True
    End Sub

    'Let derived classes know whether m_alreadyDisposed has been 
    'set to true or not.
    Protected Property AlreadyDisposed() As Boolean
        Get
            Return Me.m_alreadyDisposed
        End Get
        Set(ByVal value As Boolean)
            m_alreadyDisposed = value
        End Set
    End Property
    Protected ReadOnly Property AppPath() As String
        Get
            Return m_appPath
        End Get
    End Property
End Class
