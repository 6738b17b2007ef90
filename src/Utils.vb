''' <summary>
''' Shared helpers: an enumeration of instrument kinds with display labels, and a function that
''' shifts a point by given offsets.
''' </summary>
Public Class Utils

    ''' <summary>
    ''' Members take the default values 0 to 8 in declaration order, so SAFEMTX is the default.
    ''' </summary>
    Public Enum InstrumentType
        SAFEMTX
        Sirius
        HAZMATCAD
        HAZMATCAD_Plus
        MultiRAE_Plus
        QRAE_Plus
        ppbRAE
        miniRAE_2000
        Sentry
    End Enum

    ''' <summary>
    ''' Example: MultiRAE_Plus gives "MultiRAE/Plus". An integer outside the enum matches no case
    ''' and returns String.Empty.
    ''' </summary>
    Public Shared Function InstrumentTypeDescription(ByVal id As InstrumentType) As String
        Select Case id
            Case InstrumentType.SAFEMTX
                return "SAFEMTX"
            Case InstrumentType.Sirius
                return "Sirius"
            Case InstrumentType.HAZMATCAD
                return "HAZMATCAD"
            Case InstrumentType.HAZMATCAD_Plus
                return "HAZMATCAD Plus"
            Case InstrumentType.MultiRAE_Plus
                return "MultiRAE/Plus"
            Case InstrumentType.QRAE_Plus
                return "QRAE/Plus"
            Case InstrumentType.ppbRAE
                return "ppbRAE"
            Case InstrumentType.miniRAE_2000
                return "miniRAE 2000"
            Case InstrumentType.Sentry
                return "Sentry"
        End Select

        return String.Empty
    End Function

    ''' <summary>
    ''' Returns a new Point and leaves the argument unchanged. Example: (10, 20) with offsets 5 and
    ''' -3 gives (15, 17).
    ''' </summary>
    Public Shared Function AdjustLocation(ByVal location As Point, ByVal xOffset As Integer, ByVal yOffset As Integer) As Point
        return New Point(location.X + xOffset, location.Y + yOffset)
    End Function

End Class
