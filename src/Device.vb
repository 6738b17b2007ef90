''' <summary>
''' Holds a street, city, state and zip as four independent string properties, each a plain get and
''' set over its own private field with no checks, so any value, including Nothing, is stored and
''' returned exactly as given.
''' </summary>
Public Class Device
    Private vStreet As String
    Private vCity As String
    Private vState As String
    Private vZip As String

    Public Property Street() As String
        Get
            Return vStreet
        End Get
        Set(ByVal Value As String)
            vStreet = Value
        End Set
    End Property

    Public Property City() As String
        Get
            Return vCity
        End Get
        Set(ByVal Value As String)
            vCity = Value
        End Set
    End Property

    Public Property State() As String
        Get
            Return vState
        End Get
        Set(ByVal Value As String)
            vState = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Return vZip
        End Get
        Set(ByVal Value As String)
            vZip = Value
        End Set
    End Property

End Class
