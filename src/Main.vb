Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml

Module Main

    ''' <summary>
    ''' Built when the module is first used. The sizer handler reaches the detector boxes through
    ''' this instance, so it must be the same form that is passed to Application.Run.
    ''' </summary>
    Public frmMap As New Map

	Public Const ACKNOWLEDGE_COMMAND As String = "34"
	Public Const SHUTDOWN_COMMAND As String = "27"
	Public Const HIBERNATE_COMMAND As String = "29"
	Public Const WAKEUP_COMMAND As String = "29"

    ' move variable list to here and make sure all declarations are public.
    Public vView As Integer    ' toxic enable
    Public vToxX As String = "ToxX_01"  ' ToxIc enable
    Public vToxXNum As Integer = 0
    Public vToxXFrozen As String = "ToxX_01"  ' frozen toxic
    ''' <summary>
    ''' Visual Basic upper bounds are inclusive, so each (4, 16) array covers site 0 to 4 and
    ''' detector 0 to 16. The map code addresses detectors 1 to 16.
    ''' </summary>
    Public vToxXStatus(4, 16) As String  ' 17 toxic on each of four sites.
    Public vInstrumentType(4, 16) As Utils.InstrumentType
    Public vToxXCommCounter() As Integer = New Integer(16) {}
    Public vProlinx As String  ' Prolinx 
    Public vProlinxNum As Integer
    Public vSafeComStatus() As String = New String(4) {}
    Public vSafeComEnetStatus() As String = New String(4) {}
    Public vSafeComCommCounter() As Integer = New Integer(4) {}
    Public vFirstScan As Boolean ' first scan
    Public vStatArray() As String = New String(16) {}
    Public vStat As String  ' toxic status string

    ' frozen toxic WriteXML
    Public vFrozen As Boolean  ' frozen flag
    Public vFrozenCounter As Integer
    Public vWriter As XmlTextWriter

    Public vGridType() As String = New String(5) {}
    Public vGridValue() As String = New String(5) {}
    Public vGridUnits() As String = New String(5) {}
    Public vGridMin() As String = New String(5) {}
    Public vGridMax() As String = New String(5) {}
    Public vGridAvg() As String = New String(5) {}
    Public vGridAlm1() As String = New String(5) {}
    Public vGridAlm2() As String = New String(5) {}
    Public vGridAlm3() As String = New String(5) {}
    Public vGridStatus() As String = New String(5) {}
    Public vDevType(4, 16, 6) As String
    Public vDevValue(4, 16, 6) As String
    Public vDevUnits(4, 16, 6) As String
    Public vDevMin(4, 16, 6) As String
    Public vDevMax(4, 16, 6) As String
    Public vDevAvg(4, 16, 6) As String
    Public vDevAlm1(4, 16, 6) As String
    Public vDevAlm2(4, 16, 6) As String
    Public vDevAlm3(4, 16, 6) As String
    ''' <summary>
    ''' The last dimension holds four entries per sensor, indices 0 to 3.
    ''' </summary>
    Public vDevStatus(4, 16, 6, 3) As String
    Public vDevBattery(4, 16) As String
    Public vDevRSSI(4, 16) As String

    Public vDevHibernate(4, 16) As Boolean
    Public vDevFaultMainPower(2, 4, 16) As String

    Public vDevAlarmAck(4, 16) As String
    Public vDevPollCmdError(4, 16) As String
    Public vDevPollCmdEnable(4, 16) As String

    Public vEnetError(4) As Boolean


    Public BATT_LOW As Integer = 25
    Public BATT_MID As Integer = 35

    Public vDevSignal(4, 16) As String

    Public vDevFaultType(4, 16, 6, 5) As String
    Public MISSING_FAULT As Integer = 1  ' kepware value
    Public POWER_FAULT As Integer = 2   ' kepware value
    Public CAL_FAULT As Integer = 3   ' kepware value
    Public EOL_FAULT As Integer = 4   ' kepware value
    Public GEN_FAULT As Integer = 5   ' kepware value

    Public vDevCommCounter(4, 16) As Integer

    Public vProlinxScanned As Integer = 1
    Public vToxXAlarmStatus(4, 16) As String   ' action for alarm expired and not acknowledged
    Public vToxXFaultStatus(4, 16) As String   '  if something is wrong with a sensor
    Public vActiveView() As String = New String(4) {}
    Public vDemoMode As Boolean = False

    Public vKepwareOk As Boolean
    Public vGridFaultMissing() As String = New String(5) {}
    Public vGridFaultPower() As String = New String(5) {}
    Public vGridFaultCal() As String = New String(5) {}
    Public vGridFaultEOL() As String = New String(5) {}
    Public vGridFaultMainPower() As String = New String(2) {}
    Public vGridFaultSensor() As String = New String(5) {}
    Public vGridStatus2(10, 5) As String

    Public vTick As Integer = 0
    Public vStartup As Boolean = False
    Public vDisEn(16) As String

    Public vLat2(4, 16) As Double
    Public vLong2(4, 16) As Double

	Public vLongitude(4, 16) As Double
	Public vLatitude(4, 16) As Double

    Public FROZENMAX As Integer = 15 ' minutes

	' call application.run.                       //this is the first thing that gets loaded
	<STAThread()> _
	Public Sub Main()
		' Windows Forms needs the single-threaded apartment set on Main. Run blocks until frmMap
		' closes.
		Application.Run(frmMap)
	End Sub

    Public vAppPath As String

    ' log file code
    Public Sub Log(ByVal Message As String)

        ' Log the message into a log file
        Dim LogStr As String
        Dim LogFile As StreamWriter
        ' vAppPath is joined to the file name without a separator, so it must end with one. The
        ' file is opened and closed on every call, so each line is on disk before Log returns.
        LogFile = File.AppendText(vAppPath & "LOG.TXT")
        Try
            ' Uses a 12-hour clock with an AM/PM suffix.
            LogStr = Format(Now, "MM/dd/yy hh:mm:ss tt") & " : " & Message
            LogFile.WriteLine(LogStr)
            LogFile.Flush()
        Finally
            ' An IO failure such as a locked file throws out of Log to the caller, after the file
            ' is closed.
            LogFile.Close()
        End Try

    End Sub


End Module
