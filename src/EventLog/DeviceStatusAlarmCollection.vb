' Holds DeviceAlarmStatus entries, each pairing an AlarmId with a status string, in a
' CollectionBase list. Lookups by AlarmId scan the list linearly and use the first match. Update
' removes the first entry whose AlarmId matches and appends the new one, so list order shifts with
' every update. Add accepts duplicate AlarmIds, and lookups and removals then act on the earliest
' one. When nothing matches, the result is an empty string.
Namespace EventLog
    Public Class DeviceStatusAlarmCollection
        Inherits System.Collections.CollectionBase


        Public Structure DeviceAlarmStatus
            Private ReadOnly m_alarmId As AlarmId
            Private ReadOnly m_generalAlarmStatus As String

            Sub New(ByVal alarmId As AlarmId, ByVal generalAlarmStatus As String)
                m_alarmId = alarmId
                m_generalAlarmStatus = generalAlarmStatus
            End Sub

            ''' <summary>
            ''' Despite its name, returns the whole AlarmId, both device and level.
            ''' </summary>
            ReadOnly Property Device() As AlarmId
                Get
                    Device = m_alarmId
                End Get
            End Property

            ReadOnly Property GeneralAlarmStatus() As String
                Get
                    GeneralAlarmStatus = m_generalAlarmStatus
                End Get
            End Property

        End Structure


        Default Property Item(ByVal index As Integer) As DeviceAlarmStatus
            Get
                Return CType(List.Item(index), DeviceAlarmStatus)
            End Get
            Set(ByVal Value As DeviceAlarmStatus)
                List.Item(index) = Value
            End Set
        End Property

        Public Function CurrentGeneralAlarmStatus(ByVal value As AlarmId) As String
            Dim deviceStatus As DeviceAlarmStatus
            For Each deviceStatus In List
                ' AlarmId equality compares fields, so the same device at a different alarm level
                ' does not match.
                If deviceStatus.Device.Equals(value) Then
                    Return deviceStatus.GeneralAlarmStatus
                End If
            Next
            Return String.Empty
        End Function

        Public Function Add(ByVal value As DeviceAlarmStatus) As Integer
            Return List.Add(value)
        End Function

        Public Function IndexOf(ByVal value As DeviceAlarmStatus) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As DeviceAlarmStatus)
            List.Insert(index, value)
        End Sub

        Public Sub Remove(ByVal value As DeviceAlarmStatus)
            List.Remove(value)
        End Sub

        Public Function Remove(ByVal value As AlarmId) As String
            Try
                Dim deviceStatus As DeviceAlarmStatus
                For Each deviceStatus In List
                    If deviceStatus.Device.Equals(value) Then
                        ' Returning straight after the removal ends the loop before the enumerator
                        ' sees the changed list.
                        Remove(deviceStatus)
                        Return deviceStatus.GeneralAlarmStatus
                    End If
                Next
            Catch ex As Exception

            End Try
            Return String.Empty
        End Function

        Public Function Update(ByVal valuealarmId As AlarmId, ByVal valueDeviceAlarmStatus As DeviceAlarmStatus) As String
            ' The result is the old entry's status string, or empty if there was none. The new
            ' entry is appended either way, and its AlarmId is not checked against valuealarmId.
            Update = Remove(valuealarmId)
            Add(valueDeviceAlarmStatus)
        End Function


        Public Function Contains(ByVal value As DeviceAlarmStatus) As Boolean
            Return List.Contains(value)
        End Function


    End Class
End Namespace
