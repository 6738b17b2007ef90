' Keeps device initialisation-status strings in a typed list built on the List that CollectionBase
' provides, and finds entries by scanning it in order. Lookup and removal by device stop at the
' first entry whose Device matches. Add and Insert do not check for duplicates, so Update is the
' call that keeps at most one entry per device.
Option Strict On
Option Explicit On


Namespace EventLog
Public Class DeviceStatusSensorCollection
    Inherits CollectionBase
    ''' <summary>
    ''' The cast unboxes the stored structure, so a read returns a copy, and an index outside the
    ''' list throws.
    ''' </summary>
    Default Public Property Item(ByVal index As Integer) As DeviceInitStatus
        Get
            Return CType(List.Item(index), DeviceInitStatus)
        End Get
        Set(ByVal Value As DeviceInitStatus)
            List.Item(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the status of the first matching entry, or String.Empty when none matches, including
    ''' when the collection is empty.
    ''' </summary>
    Function CurrentGeneralStatus(ByVal deviceId As DeviceId) As String
        Dim curStatus As DeviceInitStatus
        For Each curStatus In List
            If curStatus.Device.Equals(deviceId) Then
                Return curStatus.InitStatus
            End If
        Next
        Return String.Empty
    End Function
    Public Function Add(ByVal value As DeviceInitStatus) As Integer
        Add = List.Add(value)
    End Function
    Public Function IndexOf(ByVal value As DeviceInitStatus) As Integer
        Return (List.IndexOf(value))
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As DeviceInitStatus)
        List.Insert(index, value)
    End Sub

    Public Overloads Sub Remove(ByVal value As DeviceInitStatus)
        List.Remove(value)
    End Sub
    ''' <summary>
    ''' Returns the removed entry's status, or String.Empty if nothing matched or an exception was
    ''' swallowed before the status was read.
    ''' </summary>
    Public Overloads Function Remove(ByVal value As DeviceId) As String
        Dim retStatus As String = String.Empty
        Try
            Dim curDeviceInitStatus As DeviceInitStatus
            For Each curDeviceInitStatus In List
                If curDeviceInitStatus.Device.Equals(value) Then
                    ' The loop exits right after the removal, so the enumerator never moves over
                    ' the changed list.
                    Remove(curDeviceInitStatus)
                    retStatus = curDeviceInitStatus.InitStatus
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' If we enter this error then the result will not be what we expected
            ' We therefore should probably just catch this here
            ' just ignore the situation where the event reports no change
            ' and leave it to the DB to ignore it
        End Try
        Return retStatus
    End Function
    ''' <summary>
    ''' Example: with [A: "Ready"], Update(A, New DeviceInitStatus(A, "Fault")) returns "Ready" and
    ''' leaves [A: "Fault"], with the new entry appended last.
    ''' </summary>
    Public Function Update(ByVal valueDeviceId As DeviceId, ByVal valueDeviceStatus As DeviceInitStatus) As String
        Update = Remove(valueDeviceId)
        Add(valueDeviceStatus)
    End Function
    Public Structure DeviceInitStatus
        Private ReadOnly m_deviceId As DeviceId
        Private ReadOnly m_initStatus As String
        Sub New(ByVal deviceId As DeviceId, ByVal initStatus As String)
            m_deviceId = deviceId
            m_initStatus = initStatus
        End Sub
        Public ReadOnly Property Device() As DeviceId
            Get
                Return m_deviceId
            End Get
        End Property
        Public ReadOnly Property InitStatus() As String
            Get
                Return m_initStatus
            End Get
        End Property
    End Structure
    Sub New()
        MyBase.New()
    End Sub

    Public Function Contains(ByVal value As DeviceInitStatus) As Boolean
        Contains = List.Contains(value)
    End Function
End Class
End Namespace
