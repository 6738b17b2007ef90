' Keeps battery statuses by DeviceId in a CollectionBase list; each DeviceBatteryStatus pairs a
' device with UNKNOWN, NORMAL, MIDDLE or LOW. Lookup scans from the start and returns the first
' matching device's status as its enum name. Removal by device returns the same status as its
' number, so the two strings differ for the same entry. Update removes the first match, appends
' the replacement and returns what the removal returned.
Namespace EventLog
    Public Class DeviceStatusBatteryCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' torlebex log for devices
        ''' </summary>

        Public Structure DeviceBatteryStatus

            ''' <summary>
            ''' The underlying values run 0 to 3 in declared order, and Remove by device returns
            ''' them as text.
            ''' </summary>
            Enum BatteryStatusId
                UNKNOWN
                NORMAL
                MIDDLE
                LOW
            End Enum
            Private ReadOnly m_deviceId As DeviceId
            Private ReadOnly m_batteryStatus As BatteryStatusId


            Sub New(ByVal deviceId As DeviceId, ByVal batteryStatus As BatteryStatusId)
                m_deviceId = deviceId
                m_batteryStatus = batteryStatus
            End Sub

            ReadOnly Property Device() As DeviceId
                Get
                    Device = m_deviceId
                End Get
            End Property

            ReadOnly Property BatteryStatus() As BatteryStatusId
                Get
                    BatteryStatus = m_batteryStatus
                End Get
            End Property

        End Structure

        Default Property Item(ByVal index As Integer) As DeviceBatteryStatus
            Get
                Return CType(List.Item(index), DeviceBatteryStatus)
            End Get
            Set(ByVal Value As DeviceBatteryStatus)
                List.Item(index) = Value
            End Set
        End Property

        Public Function CurrentGeneralStatus(ByVal deviceId As DeviceId) As String
            Dim sensorStatus As DeviceBatteryStatus
            For Each sensorStatus In List
                ' DeviceId equality compares SafeCom unit, SafeMTX unit and sensor, so a
                ' unit-level id does not match the ids of that unit's sensors.
                If sensorStatus.Device.Equals(deviceId) Then
                    ' Enum name form, for example LOW gives the text LOW.
                    Return sensorStatus.BatteryStatus.ToString
                End If
            Next
            Return String.Empty
        End Function

        Public Function Add(ByVal value As DeviceBatteryStatus) As Integer
            Return List.Add(value)
        End Function

        Public Function IndexOf(ByVal value As DeviceBatteryStatus) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As DeviceBatteryStatus)
            List.Insert(index, value)
        End Sub

        Public Sub Remove(ByVal value As DeviceBatteryStatus)
            List.Remove(value)
        End Sub

        Public Function Remove(ByVal value As DeviceId) As String
            Try
                Dim sensorStatus As DeviceBatteryStatus
                For Each sensorStatus In List
                    If sensorStatus.Device.Equals(value) Then
                        Remove(sensorStatus)
                        ' Numeric form: LOW, the fourth member, gives 3, and UNKNOWN gives 0.
                        Return CStr(CInt(sensorStatus.BatteryStatus))
                    End If
                Next
            Catch ex As Exception

            End Try
            Return String.Empty
        End Function

        Public Function Update(ByVal valueDeviceId As DeviceId, ByVal valueDeviceStatus As DeviceBatteryStatus) As String
            ' An empty result means the device had no earlier entry; the new entry is added either
            ' way.
            Update = Remove(valueDeviceId)
            Add(valueDeviceStatus)
        End Function

        Public Function Contains(ByVal value As DeviceBatteryStatus) As Boolean
            Return List.Contains(value)
        End Function

    End Class
End Namespace
