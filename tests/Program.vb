Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the program once for all tests, as Main does, on its own thread with its message loop.
''' Tests reach the form through OnUi and wait for what the timers bring with WaitFor.
''' </summary>
Public Module Program
    Private m_started As Boolean
    Private m_simulating As Boolean

    Public ReadOnly Property AppDir() As String
        Get
            Return Path.GetDirectoryName(GetType(Map).Assembly.Location)
        End Get
    End Property

    Public ReadOnly Property Form() As Map
        Get
            Return Main.frmMap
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
        ' The form is built on the thread that runs it, as the program's own start does: a test
        ' thread that built it would be left holding the form's synchronization context. Where the
        ' form cannot be built, the tests meet the same exception when they reach it.
        Dim built As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 Try
                                     Dim map As Map = Main.frmMap
                                 Finally
                                     built.Set()
                                 End Try
                                 Main.Main()
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        built.WaitOne(60000)
        WaitFor(Function() Form.IsHandleCreated AndAlso Form.Visible, 60)
    End Sub

    ''' <summary>Started, past the ten dwell ticks of startup.</summary>
    Public Sub Started()
        WaitFor(Function() Main.vStartup, 60)
        ' A dialog left open by a failed test would keep the main window disabled.
        OnUi(Sub()
                 For Each left As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Form AndAlso f.Visible).ToList()
                     left.Close()
                 Next
             End Sub)
    End Sub

    ''' <summary>Started, with Simulation > Begin Simulation clicked once and its units enabled.</summary>
    Public Sub Simulating()
        Started()
        If Not m_simulating Then
            m_simulating = True
            Click(Form.mnuBeginSim)
        End If
        WaitFor(Function() Main.vToxXStatus(1, 3) = "Enabled" AndAlso Main.vToxXStatus(2, 1) = "Enabled" AndAlso Main.vDevType(1, 1, 6) = "CWA")
    End Sub

    ''' <summary>Freezes the display on a detector as a click on its icon does.</summary>
    Public Sub SelectDetector(ByVal icon As PictureBox)
        CallForm("Tox_Click", icon, EventArgs.Empty)
    End Sub

    ''' <summary>Clicks Cycle when a detector is selected, so the display cycles again.</summary>
    Public Sub ResumeCycle()
        OnUi(Sub() If Form.cmdCycle.Visible Then Form.cmdCycle.PerformClick())
    End Sub

    Public Sub Click(ByVal item As MenuItem)
        OnUi(Sub() item.PerformClick())
    End Sub

    Public Sub Click(ByVal button As Button)
        OnUi(Sub() button.PerformClick())
    End Sub

    Public Sub OnUi(ByVal action As System.Action)
        Form.Invoke(action)
    End Sub

    Public Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Form.Invoke(f), T)
    End Function

    ''' <summary>Runs a private member of the main form on its thread.</summary>
    Public Function CallForm(ByVal name As String, ParamArray args As Object()) As Object
        Return CallOn(Form, name, args)
    End Function

    ''' <summary>Runs a private member of a window on the program's thread.</summary>
    Public Function CallOn(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Dim method As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return OnUi(Function() method.Invoke(target, args))
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30,
                       <System.Runtime.CompilerServices.CallerLineNumber> Optional ByVal line As Integer = 0,
                       <System.Runtime.CompilerServices.CallerFilePath> Optional ByVal file As String = "")
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > until Then Throw New TimeoutException(String.Format("condition at {0}:{1} not met in {2} s", Path.GetFileName(file), line, seconds))
            Thread.Sleep(100)
        End While
    End Sub

    Public Function EventLogLines() As String()
        Return OnUi(Function() Form.lstEventLog.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray())
    End Function

    Public Function LogCount() As Integer
        Return OnUi(Function() Form.lstEventLog.Items.Count)
    End Function

    ''' <summary>Waits for a line, written after the first <paramref name="from"/> lines, that holds every part.</summary>
    Public Function WaitForLine(ByVal from As Integer, ByVal ParamArray parts As String()) As String
        Dim found As String = Nothing
        Try
            WaitFor(Function()
                        found = EventLogLines().Skip(from).FirstOrDefault(Function(l) parts.All(Function(p) l.Contains(p)))
                        Return found IsNot Nothing
                    End Function)
        Catch ex As TimeoutException
            Throw New TimeoutException("no log line with " & String.Join(" | ", parts) & " after line " & from & ":" & vbLf & String.Join(vbLf, EventLogLines().Skip(from).Take(40)))
        End Try
        Return found
    End Function

    ''' <summary>Starts something that opens a modal dialog, without waiting for it to close.</summary>
    Public Sub Begin(ByVal action As System.Action)
        Form.BeginInvoke(action)
    End Sub

    ''' <summary>Waits for an open window other than the main one whose title is given.</summary>
    Public Function Dialog(ByVal title As String) As Form
        Dim found As Form = Nothing
        WaitFor(Function()
                    found = OnUi(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot Form AndAlso f.Visible AndAlso f.Text = title))
                    Return found IsNot Nothing
                End Function)
        Return found
    End Function

    ''' <summary>Types the text into the dialog's text box, if given, then clicks its button with that caption.</summary>
    Public Sub Answer(ByVal dialog As Form, ByVal button As String, Optional ByVal text As String = Nothing)
        OnUi(Sub()
                 Dim controls As List(Of Control) = AllControls(dialog)
                 If text IsNot Nothing Then controls.OfType(Of TextBox)().First().Text = text
                 controls.OfType(Of Button)().First(Function(b) String.Equals(b.Text.Replace("&", ""), button, StringComparison.OrdinalIgnoreCase)).PerformClick()
             End Sub)
        WaitFor(Function() OnUi(Function() Not dialog.Visible))
    End Sub

    Private Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each c As Control In parent.Controls
            list.Add(c)
            list.AddRange(AllControls(c))
        Next
        Return list
    End Function

    ''' <summary>Runs the action with a stand-in desktop opener first on PATH; returns the arguments the opener got.</summary>
    Public Function Opened(ByVal action As System.Action) As String()
        Dim bin As String = Path.Combine(AppDir, "opener")
        Dim received As String = Path.Combine(bin, "opened.txt")
        Directory.CreateDirectory(bin)
        File.Delete(received)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > '" & received & ".part' && mv '" & received & ".part' '" & received & "'" & vbLf)
        System.Diagnostics.Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & searchPath)
        Try
            action()
            WaitFor(Function() File.Exists(received))
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        Return File.ReadAllLines(received)
    End Function

    ''' <summary>The text of a file the program still holds open for writing.</summary>
    Public Function SharedText(ByVal file As String) As String
        Using reader As New StreamReader(New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>The value the program last saw for an OPC item.</summary>
    Public Function OpcValue(ByVal itemID As String) As String
        Return Kepware.vOPCValue(Handle(itemID))
    End Function

    ''' <summary>The OPC item index of a tag, as Kepware registered it.</summary>
    Public Function Handle(ByVal itemID As String) As Integer
        Return Array.IndexOf(Kepware.vOPCItemID, itemID)
    End Function
End Module

''' <summary>
''' The test classes start the program as they are made. Mono runs Main's initializer, which builds
''' the form, before a test method that names Main begins, so starting here keeps the form on the
''' program's own thread.
''' </summary>
Public MustInherit Class RunningProgram
    Protected Sub New()
        Program.Start()
    End Sub
End Class
