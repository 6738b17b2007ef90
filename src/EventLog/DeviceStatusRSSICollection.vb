' Holds DeviceRSSIStatus entries, each pairing a DeviceId with UNKNOWN, GOOD or LOW, in a
' CollectionBase list. Lookups and removal match on DeviceId equality and use the first matching
' entry. CurrentGeneralStatus returns the status name, whereas Remove by device returns its
' number. Update returns that numeric string, or an empty string if the device had no entry, and
' appends the new entry at the end.
Namespace EventLog
    Public Class DeviceStatusRSSICollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' torlebex log for devices
        ''' </summary>
     
        Public Structure DeviceRSSIStatus

            ''' <summary>
            ''' Values are 0, 1 and 2 in declared order, and Remove by device reports them as these
            ''' digits, for example LOW as 2.
            ''' </summary>
            Enum RSSIStatusId
                UNKNOWN
                GOOD
                LOW
            End Enum

            Private ReadOnly m_deviceId As DeviceId
            Private ReadOnly m_rssiStatus As RSSIStatusId

            Sub New(ByVal deviceId As DeviceId, ByVal rssiStatus As RSSIStatusId)
                m_deviceId = deviceId
                m_rssiStatus = rssiStatus
            End Sub

            ReadOnly Property Device() As DeviceId
                Get
                    Device = m_deviceId
                End Get
            End Property

            ReadOnly Property RSSIStatus() As RSSIStatusId
                Get
                    RSSIStatus = m_rssiStatus
                End Get
            End Property

        End Structure

        Default Property Item(ByVal index As Integer) As DeviceRSSIStatus
            Get
                Return CType(List.Item(index), DeviceRSSIStatus)
            End Get
            Set(ByVal Value As DeviceRSSIStatus)
                List.Item(index) = Value
            End Set
        End Property

        Public Function CurrentGeneralStatus(ByVal deviceId As DeviceId) As String
            Dim sensorStatus As DeviceRSSIStatus
            For Each sensorStatus In List
                If sensorStatus.Device.Equals(deviceId) Then
                    ' Name form, for example GOOD, which differs from the numeric string that
                    ' Remove returns.
                    Return sensorStatus.RSSIStatus.ToString
                End If
            Next
            Return String.Empty
        End Function

        Public Function Add(ByVal value As DeviceRSSIStatus) As Integer
            Return List.Add(value)
        End Function

        Public Function IndexOf(ByVal value As DeviceRSSIStatus) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As DeviceRSSIStatus)
            List.Insert(index, value)
        End Sub

        Public Sub Remove(ByVal value As DeviceRSSIStatus)
            List.Remove(value)
        End Sub

        Public Function Remove(ByVal value As DeviceId) As String
            Try
                Dim sensorStatus As DeviceRSSIStatus
                For Each sensorStatus In List
                    If sensorStatus.Device.Equals(value) Then
                        Remove(sensorStatus)
                        ' CInt then CStr turns GOOD into 1; the structure copy keeps its value
                        ' after the removal.
                        Return CStr(CInt(sensorStatus.RSSIStatus))
                    End If
                Next
            Catch ex As Exception

            End Try
            Return String.Empty
        End Function

        Public Function Update(ByVal valueDeviceId As DeviceId, ByVal valueDeviceStatus As DeviceRSSIStatus) As String
            ' A caller can test the result for an empty string to learn whether the device was
            ' new.
            Update = Remove(valueDeviceId)
            Add(valueDeviceStatus)
        End Function

        ''' <summary>
        ''' Matches only when both the device and its RSSI value equal those of a stored entry.
        ''' </summary>
        Public Function Contains(ByVal value As DeviceRSSIStatus) As Boolean
            Return List.Contains(value)
        End Function

    End Class
End Namespace
