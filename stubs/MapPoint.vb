' Stand-in for the MapPoint map control, a renderer that cannot be had here. It keeps the map's
' pushpins and zoom, draws each pin as a line of text (name, note), and saves a map to its file
' and opens it again, so each system keeps its own map. It draws no geography.
Namespace AxMapPoint

    Public Class AxMappointControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private m_map As MapPoint.Map
        Private m_path As String
        Public OcxState As AxHost.State
        Public ContainingControl As ContainerControl

        Public Sub New()
            BackColor = Color.White
            ForeColor = Color.Black
            m_map = New MapPoint.Map(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property ActiveMap() As MapPoint.Map
            Get
                Return m_map
            End Get
        End Property

        ''' <summary>A missing file opens an empty map.</summary>
        Public Function OpenMap(ByVal FileName As String) As MapPoint.Map
            m_map = New MapPoint.Map(Me)
            m_path = FileName
            If IO.File.Exists(FileName) Then m_map.Load(IO.File.ReadAllLines(FileName))
            Invalidate()
            Return m_map
        End Function

        Public Sub SaveMapAs(ByVal FileName As String)
            IO.File.WriteAllLines(FileName, m_map.Save())
            m_path = FileName
        End Sub

        Public Sub SaveMap()
            If m_path IsNot Nothing Then SaveMapAs(m_path)
        End Sub

        Public Sub CloseMap()
            m_map = New MapPoint.Map(Me)
            m_path = Nothing
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y As Single = 4
            Using brush As New SolidBrush(ForeColor)
                e.Graphics.DrawString("Zoom " & m_map.Zoom, Font, brush, 4, y)
                For Each pin As MapPoint.Pushpin In m_map.Pushpins
                    y += Font.Height + 2
                    Dim mark As String = If(pin Is m_map.Centre, "> ", "")
                    e.Graphics.DrawString(mark & pin.Name & "  " & pin.Note.Trim(), Font, If(pin Is m_map.Centre, Brushes.Red, brush), 4, y)
                Next
            End Using
        End Sub
    End Class

End Namespace

Namespace MapPoint

    Public Class Location
        Public ReadOnly Latitude As Double
        Public ReadOnly Longitude As Double

        Friend Sub New(ByVal latitude As Double, ByVal longitude As Double)
            Me.Latitude = latitude
            Me.Longitude = longitude
        End Sub
    End Class

    Public Class Pushpin
        Private ReadOnly m_map As Map
        Public ReadOnly Location As Location
        Public Name As String
        Public Symbol As Short
        Private m_note As String = ""

        Friend Sub New(ByVal map As Map, ByVal location As Location, ByVal name As String)
            m_map = map
            Me.Location = location
            Me.Name = name
        End Sub

        Public Property Note() As String
            Get
                Return m_note
            End Get
            Set(ByVal value As String)
                m_note = value
                m_map.Changed()
            End Set
        End Property

        Public Sub Delete()
            m_map.Remove(Me)
        End Sub

        ''' <summary>Centres the map on this pin.</summary>
        Public Sub [GoTo]()
            m_map.Centre = Me
            m_map.Changed()
        End Sub
    End Class

    Public Class Map
        Private ReadOnly m_owner As Control
        Public ReadOnly Pushpins As New List(Of Pushpin)
        Public Centre As Pushpin
        Public Zoom As Integer = 1
        Public ReadOnly DataSets As New DataSets(Me)
        Public ReadOnly PlaceCategories As New PlaceCategories

        Friend Sub New(ByVal owner As Control)
            m_owner = owner
        End Sub

        Friend Sub Changed()
            m_owner.Invalidate()
        End Sub

        Public Function FindPushpin(ByVal Name As String) As Pushpin
            Return Pushpins.Find(Function(p) p.Name = Name)
        End Function

        ''' <summary>
        ''' Altitude is ignored in this stub, so every location it returns has latitude and
        ''' longitude only, unlike MapPoint, where GetLocation uses the altitude for the returned
        ''' location.
        ''' </summary>
        Public Function GetLocation(ByVal Latitude As Double, ByVal Longitude As Double, Optional ByVal Altitude As Double = 0) As Location
            Return New Location(Latitude, Longitude)
        End Function

        Public Function AddPushpin(ByVal AtLocation As Location, Optional ByVal Name As String = "") As Pushpin
            Dim pin As New Pushpin(Me, AtLocation, Name)
            Pushpins.Add(pin)
            Changed()
            Return pin
        End Function

        Friend Sub Remove(ByVal pin As Pushpin)
            Pushpins.Remove(pin)
            If Centre Is pin Then Centre = Nothing
            Changed()
        End Sub

        ''' <summary>
        ''' Zoom is only a counter in this stub and no view changes, unlike MapPoint, where ZoomIn
        ''' moves the map view closer.
        ''' </summary>
        Public Sub ZoomIn()
            Zoom += 1
            Changed()
        End Sub

        Public Sub ZoomOut()
            If Zoom > 1 Then Zoom -= 1
            Changed()
        End Sub

        ''' <summary>One line for the zoom, then one per pin: name, latitude, longitude, symbol, note.</summary>
        Friend Function Save() As String()
            Dim lines As New List(Of String)
            lines.Add(CStr(Zoom))
            For Each pin As Pushpin In Pushpins
                lines.Add(String.Join(vbTab, pin.Name, pin.Location.Latitude.ToString(Globalization.CultureInfo.InvariantCulture), _
                    pin.Location.Longitude.ToString(Globalization.CultureInfo.InvariantCulture), CStr(pin.Symbol), pin.Note.Replace(vbCrLf, "\n")))
            Next
            Return lines.ToArray()
        End Function

        Friend Sub Load(ByVal lines As String())
            If lines.Length > 0 Then Zoom = CInt(lines(0))
            For i As Integer = 1 To lines.Length - 1
                Dim parts As String() = lines(i).Split(CChar(vbTab))
                Dim pin As Pushpin = AddPushpin(GetLocation(Double.Parse(parts(1), Globalization.CultureInfo.InvariantCulture), _
                    Double.Parse(parts(2), Globalization.CultureInfo.InvariantCulture)), parts(0))
                pin.Symbol = CShort(parts(3))
                pin.Note = parts(4).Replace("\n", vbCrLf)
            Next
        End Sub
    End Class

    Public Class DataSets
        Private ReadOnly m_map As Map

        Friend Sub New(ByVal map As Map)
            m_map = map
        End Sub

        ''' <summary>Zooms out to show every pin.</summary>
        Public Sub ZoomTo()
            ' In this stub ZoomTo always sets Zoom back to 1, whatever pins exist, unlike
            ' MapPoint, which fits the view to the data sets' contents.
            m_map.Zoom = 1
            m_map.Changed()
        End Sub
    End Class

    Public Class PlaceCategories
        ''' <summary>
        ''' Visible is a plain field in this stub and hides nothing, unlike MapPoint, where turning
        ''' it off hides the place categories on the map.
        ''' </summary>
        Public Visible As Boolean = True
    End Class

End Namespace
