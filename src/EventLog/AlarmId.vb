' Pairs a DeviceId with an alarm level, which the constructor limits to 1 through 3 and rejects
' otherwise with ArgumentException. A default-constructed AlarmId skips that check and has level
' 0.
Option Strict On
Namespace EventLog
    Public Structure AlarmId
        Private ReadOnly m_device As DeviceId
        Private ReadOnly m_alarm_level As Int32

        Public Sub New(ByVal Device As DeviceId, ByVal AlarmLevel As Int32)
            ' Both bounds are inclusive: 1, 2 and 3 pass, while 0 and 4 throw.
            If (AlarmLevel < 1 OrElse AlarmLevel > 3) Then Throw New ArgumentException("alarm level value can not be less than 1 or greater than 3.", "SafeMTX")
            m_device = Device
            m_alarm_level = AlarmLevel
        End Sub

        Public ReadOnly Property Device() As DeviceId
            Get
                Device = m_device
            End Get
        End Property

        Public ReadOnly Property AlarmLevel() As Int32
            Get
                AlarmLevel = m_alarm_level
            End Get
        End Property

    End Structure
End Namespace
