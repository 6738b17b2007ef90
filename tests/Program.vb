Imports System.Threading

''' <summary>
''' Starts the program once for all tests, as Main does, on its own thread with its message loop.
''' Tests reach the form through OnUi and wait for what the timers bring with WaitFor.
''' </summary>
Public Module Program
    Private m_started As Boolean

    Public ReadOnly Property AppDir() As String
        Get
            Return Path.GetDirectoryName(GetType(Map).Assembly.Location)
        End Get
    End Property

    Public Sub Start()
        If m_started Then Return
        m_started = True
        ' Fresh settings and maps for every run.
        File.Copy(Path.Combine(AppDir, "..", "..", "..", "..", "src", "Content", "torlebex.xml"), Path.Combine(AppDir, "torlebex.xml"), True)
        For Each ptm As String In Directory.GetFiles(AppDir, "*.ptm")
            File.Delete(ptm)
        Next
        Dim ui As New Thread(AddressOf Main.Main)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        WaitFor(Function() Main.frmMap.IsHandleCreated AndAlso Main.frmMap.Visible, 60)
    End Sub

    Public Sub OnUi(ByVal action As System.Action)
        Main.frmMap.Invoke(action)
    End Sub

    Public Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Main.frmMap.Invoke(f), T)
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > until Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Thread.Sleep(100)
        End While
    End Sub

    Public Function EventLogLines() As String()
        Return OnUi(Function() Main.frmMap.lstEventLog.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray())
    End Function
End Module
