' Immutable pairing of a device with one fault kind; both fields are set only by the constructor,
' and a default instance reports UNKNOWN as its fault.
Option Strict On
Option Explicit On

Namespace EventLog
    Public Structure DeviceFaultId
        ''' <summary>
        ''' UNKNOWN comes first, so it has the value zero, which is what an uninitialised
        ''' DeviceFaultId holds.
        ''' </summary>
        Enum FaultType
            UNKNOWN
            SENSOR_MISSING
            SENSOR_POWER
            SENSOR_CALIBRATION
            SENSOR_END_OF_LIFE
            SENSOR_GENERAL_FAULT
        End Enum
        Private ReadOnly m_device As DeviceId
        Private ReadOnly m_fault As FaultType
        Sub New(ByVal Device As DeviceId, ByVal faultType As FaultType)
            m_device = Device
            m_fault = faultType
        End Sub
        Public ReadOnly Property Device() As DeviceId
            Get
                Return m_device
            End Get
        End Property
        Public ReadOnly Property Fault() As FaultType
            Get
                Return m_fault
            End Get
        End Property
    End Structure
End Namespace
