' Stand-in for the OPC server (Kepware, with the gateways and detectors behind it) and its OPC
' Automation client, which cannot be had here. It keeps one value per item, answers writes and
' raises DataChange as the server does. Starting values come from OPCServer.tags in the program's
' folder, one ItemID=Value line each; an ItemID that starts with * gives the value of every item
' whose ID ends with the rest of it. An item not listed reads 0.
Namespace OPCAutomation

    Public Class OPCServer
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly m_groups As New OPCGroups(Me)

        ''' <summary>
        ''' ProgID and Node are ignored here; in OPC Automation they name the server and the machine
        ''' to connect to.
        ''' </summary>
        Public Sub Connect(ByVal ProgID As String, Optional ByVal Node As Object = Nothing)
            Values.Clear()
            Dim tagsFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OPCServer.tags")
            If Not IO.File.Exists(tagsFile) Then Return
            For Each line As String In IO.File.ReadAllLines(tagsFile)
                Dim equals As Integer = line.IndexOf("="c)
                If equals > 0 Then Values(line.Substring(0, equals).Trim()) = line.Substring(equals + 1).Trim()
            Next
        End Sub

        Public Sub Disconnect()
            m_groups.RemoveAll()
        End Sub

        Public ReadOnly Property OPCGroups() As OPCGroups
            Get
                Return m_groups
            End Get
        End Property
    End Class

    Public Class OPCServerClass
        Inherits OPCServer
    End Class

    Public Class OPCGroups
        Private ReadOnly m_server As OPCServer
        Private ReadOnly m_groups As New List(Of OPCGroup)
        Public DefaultGroupIsActive As Boolean
        Public DefaultGroupDeadband As Single

        Friend Sub New(ByVal server As OPCServer)
            m_server = server
        End Sub

        ''' <summary>
        ''' Name is ignored here, while in OPC Automation it becomes the new group's Name.
        ''' </summary>
        Public Function Add(Optional ByVal Name As Object = Nothing) As OPCGroup
            Dim group As New OPCGroup(m_server)
            group.IsActive = DefaultGroupIsActive
            group.DeadBand = DefaultGroupDeadband
            m_groups.Add(group)
            Return group
        End Function

        Public Sub RemoveAll()
            m_groups.Clear()
        End Sub
    End Class

    Public Class OPCGroup
        Private ReadOnly m_server As OPCServer
        Private ReadOnly m_items As OPCItems
        Public IsActive As Boolean
        Public DeadBand As Single
        ''' <summary>
        ''' UpdateRate is kept but never used here: this stub raises DataChange only from AddItems
        ''' and SyncWrite, whereas a real subscribed group also sends changes on its own as values
        ''' change, at this rate.
        ''' </summary>
        Public UpdateRate As Integer
        Public IsSubscribed As Boolean

        Public Event DataChange(ByVal TransactionID As Integer, ByVal NumItems As Integer, ByRef ClientHandles As Array, _
                                ByRef ItemValues As Array, ByRef Qualities As Array, ByRef TimeStamps As Array)

        Friend Sub New(ByVal server As OPCServer)
            m_server = server
            m_items = New OPCItems(Me)
        End Sub

        Public ReadOnly Property OPCItems() As OPCItems
            Get
                Return m_items
            End Get
        End Property

        ''' <summary>An item's own line first, then a line whose ItemID starts with * and ends the item's ID.</summary>
        Friend Function Value(ByVal itemID As String) As Object
            If m_server.Values.ContainsKey(itemID) Then Return m_server.Values(itemID)
            For Each entry As KeyValuePair(Of String, Object) In m_server.Values
                If entry.Key.StartsWith("*") AndAlso itemID.EndsWith(entry.Key.Substring(1), StringComparison.OrdinalIgnoreCase) Then Return entry.Value
            Next
            Return 0
        End Function

        ''' <summary>Stores each value under its item; an unknown server handle gives a non-zero error.</summary>
        Public Sub SyncWrite(ByVal NumItems As Integer, ByRef ServerHandles As Array, ByRef Values As Array, ByRef Errors As Array)
            Dim result(NumItems) As Integer
            Dim written As New List(Of Integer)
            For i As Integer = 1 To NumItems
                Dim itemID As String = m_items.ItemID(CInt(ServerHandles(i)))
                If itemID Is Nothing Then
                    result(i) = &HC0040007 ' OPC_E_INVALIDHANDLE
                Else
                    m_server.Values(itemID) = Values(i)
                    written.Add(CInt(ServerHandles(i)))
                End If
            Next
            Errors = result
            RaiseChanges(written)
        End Sub

        ''' <summary>Sends the current value of the given items to the subscriber, as a server update does.</summary>
        Friend Sub RaiseChanges(ByVal serverHandles As List(Of Integer))
            If Not IsActive Or Not IsSubscribed Or serverHandles.Count = 0 Then Return
            Dim n As Integer = serverHandles.Count
            Dim clientHandles(n) As Integer
            Dim itemValues(n) As Object
            Dim qualities(n) As Integer
            Dim timeStamps(n) As Date
            For i As Integer = 1 To n
                clientHandles(i) = m_items.ClientHandle(serverHandles(i - 1))
                itemValues(i) = Value(m_items.ItemID(serverHandles(i - 1)))
                qualities(i) = 192 ' OPC_QUALITY_GOOD
                timeStamps(i) = Date.Now
            Next
            RaiseEvent DataChange(0, n, clientHandles, itemValues, qualities, timeStamps)
        End Sub
    End Class

    Public Class OPCItems
        Private ReadOnly m_group As OPCGroup
        Private ReadOnly m_itemIDs As New Dictionary(Of Integer, String)
        Private ReadOnly m_clientHandles As New Dictionary(Of Integer, Integer)
        Private m_nextHandle As Integer = 1
        Public DefaultIsActive As Boolean

        Friend Sub New(ByVal group As OPCGroup)
            m_group = group
        End Sub

        Friend Function ItemID(ByVal serverHandle As Integer) As String
            If m_itemIDs.ContainsKey(serverHandle) Then Return m_itemIDs(serverHandle)
            Return Nothing
        End Function

        Friend Function ClientHandle(ByVal serverHandle As Integer) As Integer
            Return m_clientHandles(serverHandle)
        End Function

        ''' <summary>Arrays run from 1 to NumItems, as OPC Automation passes them.</summary>
        Public Sub AddItems(ByVal NumItems As Integer, ByRef ItemIDs As Array, ByRef ClientHandles As Array, _
                            ByRef ServerHandles As Array, ByRef Errors As Array, _
                            Optional ByVal RequestedDataTypes As Object = Nothing, Optional ByVal AccessPaths As Object = Nothing)
            ' RequestedDataTypes and AccessPaths are ignored and every ItemID is accepted with
            ' error 0, unlike a real server, which returns an error for an item it does not know.
            Dim newHandles(NumItems) As Integer
            Dim result(NumItems) As Integer
            Dim added As New List(Of Integer)
            For i As Integer = 1 To NumItems
                newHandles(i) = m_nextHandle
                m_nextHandle += 1
                m_itemIDs(newHandles(i)) = CStr(ItemIDs(i))
                m_clientHandles(newHandles(i)) = CInt(ClientHandles(i))
                added.Add(newHandles(i))
            Next
            ServerHandles = newHandles
            Errors = result
            m_group.RaiseChanges(added)
        End Sub

        Public Sub Remove(ByVal NumItems As Integer, ByRef ServerHandles As Array, ByRef Errors As Array)
            Dim result(NumItems) As Integer
            For i As Integer = 1 To NumItems
                Dim handle As Integer = CInt(ServerHandles(i))
                If Not m_itemIDs.Remove(handle) Then result(i) = &HC0040007
                m_clientHandles.Remove(handle)
            Next
            Errors = result
        End Sub
    End Class

End Namespace
