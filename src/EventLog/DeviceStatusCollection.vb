' Tracks a free-text general status per DeviceId in a CollectionBase list of DeviceStatus entries.
' Lookup and removal by DeviceId walk the list from the start and act on the first entry whose
' device matches on all three DeviceId fields. They return that entry's status string, or an empty
' string when none matches. Update is a removal followed by an append, so it returns the replaced
' status and moves the device's entry to the end.
Namespace EventLog
    Public Class DeviceStatusCollection
        Inherits System.Collections.CollectionBase


        Public Structure DeviceStatus
            Private ReadOnly m_deviceId As DeviceId
            Private ReadOnly m_generalStatus As String

            Sub New(ByVal deviceId As DeviceId, ByVal generalStatus As String)
                m_deviceId = deviceId
                m_generalStatus = generalStatus
            End Sub

            ReadOnly Property Device() As DeviceId
                Get
                    Device = m_deviceId
                End Get
            End Property

            ReadOnly Property GeneralStatus() As String
                Get
                    GeneralStatus = m_generalStatus
                End Get
            End Property

        End Structure

        Default Property Item(ByVal index As Integer) As DeviceStatus
            Get
                Return CType(List.Item(index), DeviceStatus)
            End Get
            Set(ByVal Value As DeviceStatus)
                List.Item(index) = Value
            End Set
        End Property

        Public Function CurrentGeneralStatus(ByVal value As DeviceId) As String
            Dim statusEntry As DeviceStatus
            For Each statusEntry In List
                If statusEntry.Device.Equals(value) Then
                    ' An entry stored with an empty status cannot be told apart here from a device
                    ' that has no entry.
                    Return statusEntry.GeneralStatus
                End If
            Next
            Return String.Empty
        End Function

        Public Function Add(ByVal value As DeviceStatus) As Integer
            Return List.Add(value)
        End Function

        Public Function IndexOf(ByVal value As DeviceStatus) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As DeviceStatus)
            List.Insert(index, value)
        End Sub

        Public Sub Remove(ByVal value As DeviceStatus)
            List.Remove(value)
        End Sub

        Public Function Remove(ByVal value As DeviceId) As String
            Try
                Dim statusEntry As DeviceStatus
                For Each statusEntry In List
                    If statusEntry.Device.Equals(value) Then
                        ' Value-based removal drops the first equal entry, which is this one.
                        ' Returning at once keeps the loop from going on over the changed list.
                        Remove(statusEntry)
                        Return statusEntry.GeneralStatus
                    End If
                Next
            Catch ex As Exception

            End Try
            Return String.Empty
        End Function

        Public Function Update(ByVal valueDeviceId As DeviceId, ByVal valueDeviceStatus As DeviceStatus) As String
            Update = Remove(valueDeviceId)
            ' Adds even when nothing was removed, so Update also works as an insert.
            Add(valueDeviceStatus)
        End Function

        Public Function Contains(ByVal value As DeviceStatus) As Boolean
            Return List.Contains(value)
        End Function


    End Class
End Namespace
