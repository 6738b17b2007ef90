' Stores DeviceFaultStatus entries, each pairing a DeviceFaultId with a fault status string, in a
' CollectionBase list. Lookup and removal walk the list from the start and act on the first entry
' whose DeviceFaultId equals the given one. They return that entry's status string, or an empty
' string when none matches. Update removes that first match, appends the replacement at the end
' and returns the removed status.
Namespace EventLog
    Public Class DeviceStatusFaultCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' torlebex log for devices
        ''' </summary>

        Public Structure DeviceFaultStatus
            Private ReadOnly m_deviceFaultId As DeviceFaultId
            Private ReadOnly m_generalFaultStatus As String

            Sub New(ByVal deviceFaultId As DeviceFaultId, ByVal generalFaultStatus As String)
                m_deviceFaultId = deviceFaultId
                m_generalFaultStatus = generalFaultStatus
            End Sub

            ''' <summary>
            ''' This is the key that lookup and removal compare with Equals.
            ''' </summary>
            ReadOnly Property DeviceFault() As DeviceFaultId
                Get
                    DeviceFault = m_deviceFaultId
                End Get
            End Property

            ReadOnly Property GeneralFaultStatus() As String
                Get
                    GeneralFaultStatus = m_generalFaultStatus
                End Get
            End Property

        End Structure

        Default Property Item(ByVal index As Integer) As DeviceFaultStatus
            Get
                Return CType(List.Item(index), DeviceFaultStatus)
            End Get
            Set(ByVal Value As DeviceFaultStatus)
                List.Item(index) = Value
            End Set
        End Property

        Public Function CurrentGeneralFaultStatus(ByVal value As DeviceFaultId) As String
            Dim deviceStatus As DeviceFaultStatus
            For Each deviceStatus In List
                ' The first match wins, so a later duplicate is reached only after the earlier
                ' entries for that fault are removed.
                If deviceStatus.DeviceFault.Equals(value) Then
                    Return deviceStatus.GeneralFaultStatus
                End If
            Next
            Return String.Empty
        End Function

        Public Function Add(ByVal value As DeviceFaultStatus) As Integer
            Return List.Add(value)
        End Function

        Public Function IndexOf(ByVal value As DeviceFaultStatus) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As DeviceFaultStatus)
            List.Insert(index, value)
        End Sub

        Public Sub Remove(ByVal value As DeviceFaultStatus)
            List.Remove(value)
        End Sub

        Public Function Remove(ByVal value As DeviceFaultId) As String
            Try
                Dim deviceStatus As DeviceFaultStatus
                For Each deviceStatus In List
                    If deviceStatus.DeviceFault.Equals(value) Then
                        ' Value-based removal drops the first entry equal to this whole structure.
                        ' No earlier entry matched the fault id, so that is the one just found.
                        Remove(deviceStatus)
                        ' deviceStatus is a copy of the structure, so its status can still be read
                        ' after the removal.
                        Return deviceStatus.GeneralFaultStatus
                    End If
                Next
            Catch ex As Exception

            End Try
            Return String.Empty
        End Function

        Public Function Update(ByVal valueDeviceId As DeviceFaultId, ByVal valueDeviceStatus As DeviceFaultStatus) As String
            Update = Remove(valueDeviceId)
            ' Runs after the removal. If there was no earlier entry, Update simply adds and
            ' returns an empty string.
            Add(valueDeviceStatus)
        End Function

        Public Function Contains(ByVal value As DeviceFaultStatus) As Boolean
            Return List.Contains(value)
        End Function

    End Class
End Namespace
