''' <summary>
''' Connects to an OPC server through the OPCAutomation library, subscribes one group to every
''' status and sensor tag of four gateways and their devices, and copies each value change into
''' shared arrays the rest of the program reads. Startup runs ConnectToOPCServer, then
''' ConnectToGroup, then AddOPCItems, and only the last sets vKepwareOk to True. The item-ID,
''' client-handle, server-handle and value arrays are parallel and 1-based, so one index names the
''' same tag in all of them. DataChange sorts each update by its item ID and hands device tags to
''' KepwareUpdateAll. Writes find a tag by a linear search of the item IDs and then write it
''' synchronously by its server handle, unless that gateway's status is "ENet Error" or "Disabled".
''' </summary>
Module Kepware

    ''' <summary>
    ''' Upper bound of the tag arrays, which have indexes 0 to 9999; index 0 stays unused because
    ''' filling starts at 1. AddOPCItems needs 4 × (9 + 16 × (20 + 6 × 17)) = 7844 slots, so the
    ''' bound leaves room to spare.
    ''' </summary>
    Public Const vOPCMaxItems As Integer = 9999
    ''' <summary>
    ''' Number of items added so far, which is also the highest valid index in the parallel arrays.
    ''' </summary>
    Public vOPCTagCount As Integer
    Public WithEvents vKepware As OPCAutomation.OPCServer
    Public WithEvents vOPCGroup As OPCAutomation.OPCGroup
    ''' <summary>
    ''' Filled by AddItems in the same order as vOPCItemID, so the server handle for item j is
    ''' vOPCServerHandles(j).
    ''' </summary>
    Public vOPCServerErrors As System.Array
    Public vOPCServerHandles As System.Array

    ' Keep Track of OPC Group #1 
    Public vOPCClientHandle(vOPCMaxItems) As Integer
    ''' <summary>
    ''' Full tag path for each index. OPCWrite, IPWrite and the DataChange handler all identify a
    ''' tag by matching or slicing this string.
    ''' </summary>
    Public vOPCItemID(vOPCMaxItems) As String
    Public vOPCValue(vOPCMaxItems) As String

    ''' <summary>
    ''' vKepwareOk is cleared before anything else so it only reads True once the whole chain
    ''' through AddOPCItems has succeeded. The two called routines catch their own errors, so this
    ''' Catch only sees failures of creating the server object or connecting to it.
    ''' </summary>
    Public Sub ConnectToOPCServer()

        ' Connect To OPC Server, and Add an Active Group to it.

        Log("Connect to OPC Server")
        Try
            vKepwareOk = False
            vKepware = New OPCAutomation.OPCServerClass
            ' The server is chosen by its ProgID string, and a failure here clears vKepware.
            vKepware.Connect("KEPware.KEPServerEx.V4")
            ConnectToGroup()

        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("Connection to OPC Server Failed", "OPC Error")
            vKepware = Nothing

        End Try

    End Sub

    Public Sub ConnectToGroup()

        Try
            ' Connect to OPC Group "Group1"

            vKepware.OPCGroups.DefaultGroupIsActive = True
            vKepware.OPCGroups.DefaultGroupDeadband = 0
            vOPCGroup = vKepware.OPCGroups.Add("Group1")

            vOPCGroup.IsActive = True
            vOPCGroup.DeadBand = 0
            ' A 1000 ms update rate with zero deadband means every change is reported, at most
            ' once a second per item.
            vOPCGroup.UpdateRate = 1000
            ' Subscribing is what makes the server raise the DataChange event handled below.
            vOPCGroup.IsSubscribed = True

            AddOPCItems()

        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("Addition OPC Group Failed", "OPC Error")
            ' Both references are cleared on failure, and vKepwareOk stays False because
            ' AddOPCItems never ran.
            vKepware = Nothing
            vOPCGroup = Nothing

        End Try

    End Sub

    Public Sub AddOPCItems()

        ' Add Items Used for Prolinx Interface

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim vTags As String

        ' Resetting the count makes a repeat call refill the arrays from index 1 instead of
        ' appending past the earlier tags.
        vOPCTagCount = 0
        Try
            For i = 1 To 4
                ' The gateway prefix keeps its digit at character 8 of every item ID, which
                ' DataChange and KepwareUpdateAll read back with Mid.
                vTags = "Prolinx" & Format(i, "0") & ".Tags."
                Add(vTags & "_System._DeviceID")
                Add(vTags & "_System._Error")
                Add(vTags & "_System._Simulated")
                Add(vTags & "Prolinx_Errors")
                Add(vTags & "Prolinx_Responses")
                Add(vTags & "Prolinx_Model")
                Add(vTags & "Prolinx_OS_Revision")
                Add(vTags & "Prolinx_Firmware_Revision")
                Add(vTags & "Prolinx_Production_Run")

                For j = 1 To 16
                    ' The device number is padded to two digits, e.g. j = 3 gives "ToxX_03_", so
                    ' it always sits at characters 20 and 21 of the ID.
                    vTags = "Prolinx" & Format(i, "0") & ".Tags.ToxX_" & _
                                    Format(j, "00") & "_"

                    Add(vTags & "Poll_Cmd_Enable")
                    Add(vTags & "RSSI")
                    Add(vTags & "Battery")
                    Add(vTags & "Message")
                    Add(vTags & "Device_Fault")
                    Add(vTags & "Device_Type")
                    Add(vTags & "Latitude_Degrees")
                    Add(vTags & "Longitude_Degrees")
                    Add(vTags & "Alarm")
                    Add(vTags & "Alarm_Ack")
                    Add(vTags & "Hibernate")
                    Add(vTags & "Poll_Cmd_Error")
                    Add(vTags & "ASCII_Cmd_Error")

                    Add(vTags & "Main_Power_Fault")
                    Add(vTags & "Write_Type")
                    Add(vTags & "Write_Float")
                    Add(vTags & "Write_Address")
                    Add(vTags & "Write_Trigger")
                    Add(vTags & "Write_Register")
                    Add(vTags & "Write_Cmd_Error")

                    For k = 1 To 6
                        ' Sensor names put the sensor digit at character 29 and the field name
                        ' from character 31, the fixed offsets KepwareUpdateAll relies on.
                        Add(vTags & "Sensor" & Format(k, "0") & "_Disable")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Gas_Label")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Gas_Value")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Units")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Gas_Min")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Gas_Max")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Gas_Avg")

                        Add(vTags & "Sensor" & Format(k, "0") & "_Alarm1")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Alarm2")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Alarm3")

                        Add(vTags & "Sensor" & Format(k, "0") & "_Alarm1_SP")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Alarm2_SP")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Alarm3_SP")

                        Add(vTags & "Sensor" & Format(k, "0") & "_EOL")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Missing")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Cal_Fault")
                        Add(vTags & "Sensor" & Format(k, "0") & "_Power_Fault")

                    Next k
                Next j
            Next i

            vOPCGroup.OPCItems.DefaultIsActive = True

            ' Every item is added in one call, and the arrays are read from index 1, matching the
            ' 1-based arrays the automation interface uses. The handles and errors come back in
            ' the same order.
            vOPCGroup.OPCItems.AddItems(vOPCTagCount, vOPCItemID, vOPCClientHandle, _
                                      vOPCServerHandles, vOPCServerErrors)

            ' Set only after AddItems returns without an exception; any failure earlier in this
            ' routine leaves it False.
            vKepwareOk = True

        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("Addition of OPC Item(s) Failed", "OPC Error")
        End Try

    End Sub

    Public Sub DisconnectOPCServer()

        ' Removes all OPC Items, then Disconnects to OPC Server
        Try
            Dim vErrors As System.Array
            ' Uses the server handles returned by AddItems, so it works only after a successful
            ' AddOPCItems; with no group, the exception goes to the message box.
            vOPCGroup.OPCItems.Remove(vOPCTagCount, vOPCServerHandles, vErrors)

            vKepware.OPCGroups.RemoveAll()
            vKepware.Disconnect()
            vOPCGroup = Nothing
            vKepware = Nothing

        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("OPC Server Disconnect Exception " & _
                                                 e.Message, "OPC Error")
        End Try
    End Sub


    ''' <summary>
    ''' The client handle is set equal to the array index, so DataChange can index vOPCItemID and
    ''' vOPCValue directly with the handle the server returns.
    ''' </summary>
    Private Sub Add(ByVal ItemID As String)
        ' Adds ItemID to OPC Group

        vOPCTagCount = vOPCTagCount + 1
        vOPCItemID(vOPCTagCount) = ItemID
        vOPCClientHandle(vOPCTagCount) = vOPCTagCount
        vOPCValue(vOPCTagCount) = "0"
        ' Called for each of the thousands of tags, this keeps the form responsive while the list
        ' is built.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' The event's arrays are 1-based, and each client handle is the index given by Add.
    ''' </summary>
    Public Sub ConnectedGroup_DataChange(ByVal TransactionID As Integer, ByVal NumItems As Integer, _
                                         ByRef ClientHandles As System.Array, ByRef ItemValues As System.Array, _
                                         ByRef Qualities As System.Array, ByRef TimeStamps As System.Array) Handles vOPCGroup.DataChange

        ' Reads OPC Data Values from all changed data

        Dim i As Short
        Dim ClientHandle As Integer
        Dim Value As String

        Try

            For i = 1 To NumItems
                Value = ItemValues(i)
                ClientHandle = ClientHandles(i)
                ' The raw value is kept for every tag, including gateway-level tags such as the
                ' error and response counters that no branch below handles.
                vOPCValue(ClientHandle) = Value

                ' InStr returns a position, and any nonzero position counts as True. Device tags
                ' are tested first, so the later branches only see gateway tags.
                If InStr(vOPCItemID(ClientHandle), "Tags.ToxX_") Then
                    KepwareUpdateAll(Value, ClientHandle)

                ElseIf InStr(vOPCItemID(ClientHandle), _
                           "Prolinx1.Tags._System._Simulated") Then
                    ' Only the first gateway's simulation flag enables or disables the menu item.
                    frmMap.mnuSim.Enabled = CBool(Value)

                ElseIf InStr(vOPCItemID(ClientHandle), "_System._Error") Then
                    ' The gateway digit at character 8, e.g. "Prolinx3.Tags._System._Error" gives
                    ' 3, selects the slot of vEnetError.
                    vEnetError(CType(Mid(vOPCItemID(ClientHandle), 8, 1), Integer)) = _
                             CBool(Value)
                End If

            Next
        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("OPC DataChange Failed with Exception: " & _
                                                 e.Message, "OPC Error")
        End Try
    End Sub

    ''' <summary>
    ''' The input is assigned first, so any value that is not one of the eight codes comes back
    ''' exactly as given.
    ''' </summary>
    Public Function EnumCWAValue(ByVal Value As String) As String
        ' Purpose: Returns a string describing device fault for meter to avoid Int 16 conversion problems

        EnumCWAValue = Value

        If Value Is String.Empty Then
            Exit Function
        End If

        'Change Device Fault from Integer to Text
        Value = Format(CSng(Value), "##0.0")

        If Value = "0.0" Then
            EnumCWAValue = "Clear"
        End If
        If Value = "10.0" Then
            EnumCWAValue = "Sim"
        End If

        If Value = "20.0" Then
            EnumCWAValue = "Low G"
        End If
        If Value = "30.0" Then
            EnumCWAValue = "Low H"
        End If
        If Value = "40.0" Then
            EnumCWAValue = "Med G"
        End If
        If Value = "50.0" Then
            EnumCWAValue = "Med H"
        End If
        If Value = "60.0" Then
            EnumCWAValue = "Hi G"
        End If
        If Value = "70.0" Then
            EnumCWAValue = "Hi H"
        End If

    End Function

    ''' <summary>
    ''' Unit codes "1" to "5" map to text, and any other code, including an empty one, gives an
    ''' empty string.
    ''' </summary>
    Public Function EnumUnits(ByVal Unit As String) As String

        EnumUnits = ""
        If Unit = "1" Then
            EnumUnits = "% LEL"
        End If
        If Unit = "2" Then
            EnumUnits = "%"
        End If
        If Unit = "3" Then
            EnumUnits = "PPM"
        End If
        If Unit = "4" Then
            EnumUnits = "mRem/hr"
        End If
        If Unit = "5" Then
            EnumUnits = "mg/m3"
        End If

    End Function

    Public Function EnumGasLabel(ByVal GasLabel As String) As String
        ' Prolinx alters the gas label by replacing the 126 and 127 steramax gas numbers with ~
        ' 126 = ~  = IR, 127 = ~ = O3.  All others unknown
        EnumGasLabel = Replace(GasLabel, "~", "IR")
    End Function

    ''' <summary>
    ''' Any value containing "-99" counts as no reading and is shown empty. Others are rounded to
    ''' one decimal, e.g. "12.36" gives "12.4". Text that is not a number, such as the LO, MID and HI
    ''' set points of a CWA sensor, is shown as it is.
    ''' </summary>
    Public Function EnumGasValue(ByVal value As String) As String

        If InStr(value, "-99") = 0 Then
            ' The IsNumeric check comes before CSng so non-numeric text is returned instead of
            ' raising a conversion error.
            If Not IsNumeric(value) Then Return value
            EnumGasValue = Format(CSng(value), "##0.0")
            Exit Function
        End If
        EnumGasValue = ""
    End Function

    Public Function WriteASCII(ByVal ToxX As String) As String

        Dim vMess As String

        ' vProlinx is the currently selected gateway. Writing is skipped when its status is "ENet
        ' Error" or "Disabled", and any other value of vProlinx gets no check here.
        If vProlinx = "Prolinx1" Then
            If vSafeComStatus(1) = "ENet Error" Or vSafeComStatus(1) = "Disabled" Then
                Return String.Empty
            End If

        ElseIf vProlinx = "Prolinx2" Then
            If vSafeComStatus(2) = "ENet Error" Or vSafeComStatus(2) = "Disabled" Then
                Return String.Empty
            End If

        ElseIf vProlinx = "Prolinx3" Then
            If vSafeComStatus(3) = "ENet Error" Or vSafeComStatus(3) = "Disabled" Then
                Return String.Empty
            End If

        ElseIf vProlinx = "Prolinx4" Then
            If vSafeComStatus(4) = "ENet Error" Or vSafeComStatus(4) = "Disabled" Then
                Return String.Empty
            End If

        End If

        ' Keeps prompting until the text fits in 10 characters. An empty entry, which is also what
        ' a cancelled InputBox returns, ends without writing anything.
        Do
            vMess = UCase(InputBox("Enter 10 character message to broadcast to unit(s)", "Torlebex", "EVACUATE"))
            If vMess = "" Then
                Return String.Empty
            End If
            If vMess.Length > 10 Then
                MessageBox.Show("Please limit message to 10 characters")
            Else
                Exit Do
            End If
        Loop

        ' ToxX must match the device segment of an added tag, e.g. "ToxX_05", or OPCWrite logs
        ' that the tag was not found.
        OPCWrite(vProlinx & ".Tags." & ToxX & "_" & "Message", vMess)
        Return vMess

    End Function

    ''' <summary>
    ''' Uses the same status gate as WriteASCII. On the form's progress bar, 12 steps of 8 give 96
    ''' out of 100, one step for each second waited.
    ''' </summary>
    Public Sub IndirectWrite(ByVal ToxX As String, ByVal Type As String, ByVal Address As String, ByVal Value As String)
        ' Prolinx processes indirect writes synchronously, and cannot do another indirect while processing one.
        ' if indirect write function is active, stop all polling activity until done.
        Dim vSecStep As String
        Dim vSecTag As String
        Dim i As Integer

        If vProlinx = "Prolinx1" Then
            If vSafeComStatus(1) = "ENet Error" Or vSafeComStatus(1) = "Disabled" Then
                Exit Sub
            End If

        ElseIf vProlinx = "Prolinx2" Then
            If vSafeComStatus(2) = "ENet Error" Or vSafeComStatus(2) = "Disabled" Then
                Exit Sub
            End If

        ElseIf vProlinx = "Prolinx3" Then
            If vSafeComStatus(3) = "ENet Error" Or vSafeComStatus(3) = "Disabled" Then
                Exit Sub
            End If

        ElseIf vProlinx = "Prolinx4" Then
            If vSafeComStatus(4) = "ENet Error" Or vSafeComStatus(4) = "Disabled" Then
                Exit Sub
            End If

        End If


        ' Show we are doing a write
        frmMap.lblTransmit.Visible() = True
        frmMap.ProgressBar.Visible() = True
        frmMap.ProgressBar.Step = 8
        frmMap.ProgressBar.Minimum() = 0
        frmMap.ProgressBar.Maximum() = 100
        frmMap.ProgressBar.Value() = 0

        vSecTag = vProlinx & ".Tags." & ToxX & "_"

        'Stop all Group Polling
        OPCWrite(vSecTag & "Write_Type", "0")
        OPCWrite(vSecTag & "Write_Trigger", "0")

        ' Waiting for group to stop polling
        For i = 1 To 8
            ' Each pass busy-waits until the clock's seconds digit changes, so it lasts up to one
            ' second. The first pass can be shorter because it starts partway through a second,
            ' which makes the eight passes about 7 to 8 seconds.
            vSecStep = Format(Now, "ss")
            frmMap.ProgressBar.PerformStep()
            While vSecStep = Format(Now, "ss")
            End While
            ' The wait loop itself yields nothing, so the form only repaints here, once per
            ' second.
            System.Windows.Forms.Application.DoEvents()
        Next i

        Dim writeField As String

        ' Types "1" and "2" both write a register and "3" writes a float. Any other Type leaves
        ' writeField empty, so the value goes to a tag ending in "_", which OPCWrite logs as not
        ' found.
        If Type = "1" Then writeField = "Write_Register"

        If Type = "2" Then writeField = "Write_Register"

        If Type = "3" Then writeField = "Write_Float"

        ' Write Prolinx Address Type and Data to be Written
        OPCWrite(vSecTag & "Write_Address", Address)
        OPCWrite(vSecTag & writeField, Value)
        OPCWrite(vSecTag & "Write_Type", Type)

        ' Write trigger tells prolinx to write data to Gas Meter
        OPCWrite(vSecTag & "Write_Trigger", "1")

        ' Give Prolinx time to write 4 ToxX ENet writes, assume 1 second per ToxX to write.
        For i = 9 To 12 ' Should be plenty of time to allow polling to start again
            ' Four more steps of about a second each, which brings the bar to 96 before it is
            ' hidden.
            vSecStep = Format(Now, "ss")
            frmMap.ProgressBar.PerformStep()
            While vSecStep = Format(Now, "ss")
            End While
            System.Windows.Forms.Application.DoEvents()
        Next i

        ' Stop Showing we are doing a write
        frmMap.lblTransmit.Visible() = False
        frmMap.ProgressBar.Visible() = False

    End Sub

    Public Sub OPCWrite(ByVal vTag As String, ByVal vValue As String)

        ' The gateway is taken from the tag text itself rather than from vProlinx, so direct
        ' callers get the same status gate.
        If InStr(vTag, "Prolinx1") > 0 Then
            If vSafeComStatus(1) = "ENet Error" Or vSafeComStatus(1) = "Disabled" Then
                Exit Sub
            End If
        End If

        If InStr(vTag, "Prolinx2") > 0 Then
            If vSafeComStatus(2) = "ENet Error" Or vSafeComStatus(2) = "Disabled" Then
                Exit Sub
            End If
        End If

        If InStr(vTag, "Prolinx3") > 0 Then
            If vSafeComStatus(3) = "ENet Error" Or vSafeComStatus(3) = "Disabled" Then
                Exit Sub
            End If
        End If

        If InStr(vTag, "Prolinx4") > 0 Then
            If vSafeComStatus(4) = "ENet Error" Or vSafeComStatus(4) = "Disabled" Then
                Exit Sub
            End If
        End If

        ' Search for the tag in the OPC items list
        Dim j As Integer
        Dim vValues(1) As Object
        Dim vHandle(1) As Integer
        Dim vError As System.Array

        Try
            vValues(1) = vValue
            ' If nothing matches, the For loop leaves j at vOPCTagCount + 1, which the next test
            ' uses to detect a missing tag.
            For j = 1 To vOPCTagCount
                If vOPCItemID(j) = vTag Then
                    Exit For
                End If
            Next
            If j > vOPCTagCount Then
                Log("Tag " & vTag & " Not Found to Write")
                Exit Sub
            End If
            ' Because AddItems returns handles in the same order, the matching index gives the
            ' server handle.
            vHandle(1) = vOPCServerHandles(j)

            ' A one-item synchronous write; the values and handle arrays use index 1 to match the
            ' 1-based call.
            vOPCGroup.SyncWrite(1, vHandle, vValues, vError)

            ' A per-item error is only logged, while an exception raised by the call goes to the
            ' message box instead.
            If vError(1) <> 0 Then
                Log("Tag " & vTag & " OPC Write Error")
            End If
        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("OPC Write Failed with Exception: " & _
                                                 e.Message, "OPC Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup and write as OPCWrite, but with no gateway status check, and a missing tag is
    ''' also shown to the user in a message box.
    ''' </summary>
    Public Sub IPWrite(ByVal vTag As String, ByVal vValue As String)

        ' Search for the tag in the OPC items list
        Dim j As Integer
        Dim vValues(1) As Object
        Dim vHandle(1) As Integer
        Dim vError As System.Array

        Try
            vValues(1) = vValue
            For j = 1 To vOPCTagCount
                If vOPCItemID(j) = vTag Then Exit For
            Next
            If j > vOPCTagCount Then
                MsgBox(vTag & " Not Found to Write")
                Log("Tag " & vTag & " Not Found to Write")
                Exit Sub
            End If
            vHandle(1) = vOPCServerHandles(j)

            vOPCGroup.SyncWrite(1, vHandle, vValues, vError)

            If vError(1) <> 0 Then
                Log("Tag " & vTag & " OPC Write Error")
            End If
        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("OPC Write Failed with Exception: " & _
                                                 e.Message, "OPC Error")
        End Try
    End Sub

    Public Sub KepwareUpdateAll(ByVal vValue As Object, ByVal vHandle As Object)
        Dim NameStart As Integer
        Dim InstTag As String
        Dim ProlinxNum As Integer
        Dim ToxXNum As Integer
        Dim SensorNum As Integer
        Dim vBattery As Integer

        ' Device tags have the form "ProlinxN.Tags.ToxX_NN_Name", so the field name starts at
        ' character 23, e.g. "Prolinx2.Tags.ToxX_07_RSSI" gives gateway 2, device 7 and "RSSI".
        NameStart = 23
        ProlinxNum = CType(Mid(vOPCItemID(vHandle), 8, 1), Integer) ' Prolinx 1-4
        ToxXNum = CType(Mid(vOPCItemID(vHandle), 20, 2), Integer) ' ToxX number (1-16)

        ' Sensor tags continue with "SensorK_", so the sensor digit is at character 29 and the
        ' field name starts at 31, e.g. "Sensor3_Gas_Max" gives 3 and "Gas_Max".
        If InStr(vOPCItemID(vHandle), "Sensor") Then ' gas sensor number (1-6)
            SensorNum = CType(Mid(vOPCItemID(vHandle), 29, 1), Integer)
            NameStart = 31

            If InStr(vOPCItemID(vHandle), "_ALARM") Then ' gas sensor number (1-6)
                SensorNum = CType(Mid(vOPCItemID(vHandle), 29, 1), Integer)
                NameStart = 31
            End If
        End If

        InstTag = Mid(vOPCItemID(vHandle), NameStart)

        Select Case InstTag
            Case "Device_Fault"
                ' The first index of vDevFaultMainPower separates the two fault sources: 1 holds
                ' the device fault and 0 holds the main power fault below.
                vDevFaultMainPower(1, ProlinxNum, ToxXNum) = CStr(vValue)

            Case "Hibernate"
                vDevHibernate(ProlinxNum, ToxXNum) = CBool(vValue)

            Case "Device_Type"
                ' The raw value is converted to the Utils.InstrumentType enumeration.
                vInstrumentType(ProlinxNum, ToxXNum) = CType(vValue, Utils.InstrumentType)

            Case "RSSI"
                vDevSignal(ProlinxNum, ToxXNum) = CStr(vValue)

            Case "Main_Power_Fault"
                vDevFaultMainPower(0, ProlinxNum, ToxXNum) = CStr(vValue)

            Case "Alarm_Ack"
                vDevAlarmAck(ProlinxNum, ToxXNum) = CStr(vValue)

            Case "Poll_Cmd_Error"
                vDevPollCmdError(ProlinxNum, ToxXNum) = CStr(vValue)

            Case "Longitude_Degrees"
                vLongitude(ProlinxNum, ToxXNum) = CDbl(vValue)

            Case "Latitude_Degrees"
                vLatitude(ProlinxNum, ToxXNum) = CDbl(vValue)

            Case "Poll_Cmd_Enable"
                vDevPollCmdEnable(ProlinxNum, ToxXNum) = CStr(vValue)

            Case "Gas_Label"
                vDevType(ProlinxNum, ToxXNum, SensorNum) = EnumGasLabel(CStr(vValue))

            Case "Units"
                vDevUnits(ProlinxNum, ToxXNum, SensorNum) = EnumUnits(CStr(vValue))

            Case "Gas_Min"
                vDevMin(ProlinxNum, ToxXNum, SensorNum) = EnumGasValue(CStr(vValue))

            Case "Gas_Max"
                vDevMax(ProlinxNum, ToxXNum, SensorNum) = EnumGasValue(CStr(vValue))

            Case "Gas_Avg"
                vDevAvg(ProlinxNum, ToxXNum, SensorNum) = EnumGasValue(CStr(vValue))

            Case "Alarm1_SP"
                vDevAlm1(ProlinxNum, ToxXNum, SensorNum) = EnumGasValue(CStr(vValue))

            Case "Alarm2_SP"
                vDevAlm2(ProlinxNum, ToxXNum, SensorNum) = EnumGasValue(CStr(vValue))

            Case "Alarm3_SP"
                vDevAlm3(ProlinxNum, ToxXNum, SensorNum) = EnumGasValue(CStr(vValue))

            ' The raw value is stored as it is, and the general-fault slot becomes "True" when the
            ' value contains "-99", the same no-reading marker EnumGasValue blanks.
            Case "Gas_Value"
                vDevValue(ProlinxNum, ToxXNum, SensorNum) = CStr(vValue)
                vDevFaultType(ProlinxNum, ToxXNum, SensorNum, GEN_FAULT) = CStr(InStr(CStr(vValue), "-99") > 0)

            Case "Missing"
                vDevFaultType(ProlinxNum, ToxXNum, SensorNum, MISSING_FAULT) = CStr(vValue)

            Case "Power_Fault"
                vDevFaultType(ProlinxNum, ToxXNum, SensorNum, POWER_FAULT) = CStr(vValue)

            Case "Cal_Fault"
                vDevFaultType(ProlinxNum, ToxXNum, SensorNum, CAL_FAULT) = CStr(vValue)

            Case "EOL"
                vDevFaultType(ProlinxNum, ToxXNum, SensorNum, EOL_FAULT) = CStr(vValue)

            Case "Battery"
                ' ToxX battery power is stored in Percentages of Master Battery Voltage
                If vValue <> "" Then
                    vBattery = CInt(vValue)

                    If vBattery < 10 Then
                        vDevBattery(ProlinxNum, ToxXNum) = CStr(0)

                    ElseIf vBattery < 25 Then
                        vDevBattery(ProlinxNum, ToxXNum) = CStr(25)

                    ElseIf vBattery < 50 Then
                        vDevBattery(ProlinxNum, ToxXNum) = CStr(50)

                    ElseIf vBattery < 75 Then
                        vDevBattery(ProlinxNum, ToxXNum) = CStr(75)

                    Else
                        vDevBattery(ProlinxNum, ToxXNum) = CStr(100)
                    End If
                Else
                    vDevBattery(ProlinxNum, ToxXNum) = Nothing
                End If

            Case "Alarm1"
                ' The last index of vDevStatus gives slots 1 to 3 to the three alarm levels and
                ' slot 0 to the disabled state.
                vDevStatus(ProlinxNum, ToxXNum, SensorNum, 1) = CStr(vValue)

            Case "Alarm2"
                vDevStatus(ProlinxNum, ToxXNum, SensorNum, 2) = CStr(vValue)

            Case "Alarm3"
                vDevStatus(ProlinxNum, ToxXNum, SensorNum, 3) = CStr(vValue)

            Case "Disable"
                ' A value other than "True" clears slot 0 only when it currently says "Disable",
                ' so anything else stored there is left alone.
                If vValue = "True" Then
                    vDevStatus(ProlinxNum, ToxXNum, SensorNum, 0) = "Disable"
                ElseIf vDevStatus(ProlinxNum, ToxXNum, SensorNum, 0) = "Disable" Then
                    vDevStatus(ProlinxNum, ToxXNum, SensorNum, 0) = Nothing
                End If

        End Select

    End Sub

End Module
