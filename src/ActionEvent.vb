' Writes timestamped, typed log lines to a file and keeps an in-memory copy, all through one
' shared instance. The private constructor runs once, from the shared m_instance initializer. It
' creates a Log folder beside the running assembly and opens a new file named for the start time.
' Log then writes each entry to that file, appends it to the in-memory text, records it as the
' last entry and raises LogChange. Dispose closes the file writer.
Imports System.ComponentModel
Imports System.Text
Imports System.IO
Imports System.Reflection

Public Class ActionEvent
    Implements IDisposable
    Event LogChange As EventHandler


#Region "Private Fields"
    Private m_logEntries As StringBuilder
    Private m_logLastEntry As String
    Private m_logDirectory As String
    Private m_alreadyDisposed As Boolean = False
    Private writer As StreamWriter
    ''' <summary>
    ''' Resolved from the TypeConverter attribute on Action.TypeEnum, so the type text in each log
    ''' line comes from that converter.
    ''' </summary>
    Private actionConvertor As TypeConverter = TypeDescriptor.GetConverter(GetType(Action.TypeEnum))
#End Region

#Region "Singleton Access"
    Private Sub New()
        Dim filePath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)
        filePath = Path.Combine(filePath, "Log")
        If (Not File.Exists(filePath)) Then
            Directory.CreateDirectory(filePath)
        End If
        m_logDirectory = filePath

        ' The quoted part is literal text. The timestamp runs down to the second, so each run gets
        ' its own file unless two runs start in the same second.
        Dim fileName = Date.Now.ToString("'TORLEBEX LOG FILE' yyyy-MM-dd HH-mm-ss") & ".log"
        Dim torlebexLogFullPath = Path.Combine(filePath, fileName)

        ' Open the FileInfo object and then create the file
        '
        Dim logFile As New FileInfo(torlebexLogFullPath)
        ' CreateText creates and opens the file before the next step marks it read-only.
        writer = logFile.CreateText()

        ' Make the file read-only so nobody messes with it
        logFile.Attributes = FileAttributes.ReadOnly

        m_logEntries = New StringBuilder
    End Sub

    Public Shared ReadOnly Property Instance() As ActionEvent
        Get
            Return m_instance
        End Get
    End Property
    ''' <summary>
    ''' The shared initializer runs the private constructor exactly once, and every caller of
    ''' Instance gets this same object.
    ''' </summary>
    Private Shared m_instance As New ActionEvent
#End Region

#Region "Public Functions / Methods"
    Public Overridable Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal isDisposing As Boolean)

        ' The flag guards only the close, and it is set even when isDisposing is False; in that
        ' case the writer stays open.
        If Not m_alreadyDisposed Then
            If isDisposing Then
                writer.Close()
            End If
        End If

        m_alreadyDisposed = True
    End Sub

    Public Sub Log(ByVal Type As Action.TypeEnum, ByVal information As String)
        Dim dateTime As String = Date.Now
        Dim typeString As String = actionConvertor.ConvertToString(Type)
        ' Columns are padded to a fixed width: the time text to 22 characters and the type text to
        ' 12. A 7-character type gets five spaces, but a 13-character type is not cut, so it
        ' pushes the information one column right.
        Dim newLogEntry As String = String.Format("{0} - {1} - {2}", dateTime.PadRight(22), typeString.PadRight(12), information)
        writer.WriteLine(newLogEntry)
        ' Flushing after each line puts the entry in the file before handlers run, not only when
        ' the writer closes.
        writer.Flush()
        m_logEntries.AppendLine(newLogEntry)
        m_logLastEntry = newLogEntry
        ' Raised last, so handlers that read LogViewLastEntry or LogViewAll already see this
        ' entry.
        OnLogChange(Me, EventArgs.Empty)
    End Sub


    Protected Overridable Sub OnLogChange(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender argument is ignored; Me is always passed.
        RaiseEvent LogChange(Me, e)
    End Sub
#End Region

#Region "Properties Public Functions"
    Public ReadOnly Property LogViewAll() As StringBuilder
        Get
            ' Returns the same builder that Log appends to, not a copy.
            Return m_logEntries
        End Get
    End Property

    Public ReadOnly Property LogViewLastEntry() As String
        Get
            Return m_logLastEntry
        End Get
    End Property

    Public ReadOnly Property LogDirectory() As String
        Get
            Return m_logDirectory
        End Get
    End Property

#End Region
End Class


Public Class Action

    <TypeConverter(GetType(GenericEnumConverter))> _
    Public Enum TypeEnum
        DEMO
        SYSTEM
        SYSTEM_INIT
        USER_COMMAND
        RSSI_INIT
        RSSI
        BATTERY_INIT
        BATTERY
        FAULT_STATUS
        ALARM_STATUS
        INFORMATIONAL
        WARNING
        [ERROR]
        SIGNAL_CHANGE
        BATTERY_CHANGE
        SENSOR_FAULT
        ALARM

    End Enum
End Class
