' Identifies a device as a SafeCom unit, optionally narrowed to a SafeMTX unit and then to a
' sensor. Each constructor sets the fields it is not given to 0, so 0 means that level is not
' specified. The range checks keep any nonzero unit between 1 and 16 and any nonzero sensor
' between 1 and 6. The structure does not override Equals, so the collections' lookups compare all
' three fields.
Namespace EventLog
    Public Structure DeviceId
        Enum SafeComUnitId
            UNKNOWN
            ALPHA
            BRAVO
            CHARLE
            DELTA
        End Enum
        Private ReadOnly m_safeComUnit As SafeComUnitId
        Private ReadOnly m_safeMTXUnit As Int32
        Private ReadOnly m_sensor As Int32

        Public Sub New(ByVal safeComUnit As SafeComUnitId)
            m_safeComUnit = safeComUnit
            m_safeMTXUnit = 0
            m_sensor = 0
        End Sub


        Public Sub New(ByVal safeComUnit As SafeComUnitId, ByVal safeMTXUnit As Int32)
            ' Both bounds are inclusive: unit 16 passes and 17 throws.
            If (safeMTXUnit < 1 OrElse safeMTXUnit > 16) Then Throw New ArgumentException("Unit value can not be less than 1 or greater than 16.", "SafeMTX")
            m_safeComUnit = safeComUnit
            m_safeMTXUnit = safeMTXUnit
            m_sensor = 0
        End Sub

        Public Sub New(ByVal safeComUnit As SafeComUnitId, ByVal safeMTXUnit As Int32, ByVal sensor As Int32)
            If (safeMTXUnit < 1 OrElse safeMTXUnit > 16) Then Throw New ArgumentException("Unit value can not be less than 1 or greater than 16.", "SafeMTX")
            ' Checked after the unit, so a call with both values out of range reports the unit
            ' error.
            If (sensor < 1 OrElse sensor > 6) Then Throw New ArgumentException("Unit value can not be less than 1 or greater than 6.", "SafeMTX")
            m_safeComUnit = safeComUnit
            m_safeMTXUnit = safeMTXUnit
            m_sensor = sensor
        End Sub


        Public ReadOnly Property SafeComUnit() As SafeComUnitId
            Get
                SafeComUnit = m_safeComUnit
            End Get
        End Property

        Public ReadOnly Property SafeMTXUnit() As Int32
            Get
                SafeMTXUnit = m_safeMTXUnit
            End Get
        End Property

        Public ReadOnly Property Sensor() As Int32
            Get
                Sensor = m_sensor
            End Get
        End Property


       
    End Structure

End Namespace
