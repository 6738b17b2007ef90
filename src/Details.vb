''' <summary>
''' Shows a fixed six-row table of sensor readings for one instrument and keeps it current on a
''' timer. On load, FormatDataGrid builds the ten string columns of vDataTable and a matching table
''' style once. UpdateDataGrid then fills the rows and PollTimer is started, and each tick rebuilds
''' every row from the arrays held on Main. Closing the form stops the timer. Row colours come from
''' FormatGridRow, hooked to every column style's SetCellFormat event, which reads Main's status
''' arrays, so the colours follow whatever those arrays hold when the grid paints. The instrument
''' type given to the constructor decides the Min, Max, Avg and Alm1 header captions.
''' </summary>
Public Class Details
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' instrumentNumber only feeds the caption. instrumentTypeId is also kept in
    ''' m_instrumentTypeId, which FormatDataGrid reads later during Load, after construction has
    ''' finished.
    ''' </summary>
    Public Sub New(instrumentNumber as integer, instrumentTypeId as Utils.InstrumentType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' For instrument 3 the caption reads "Instrument 3 - " followed by whatever description
        ' Utils returns for the type.
        Text = String.Format("Instrument {0} - {1}", instrumentNumber, Utils.InstrumentTypeDescription(instrumentTypeId))
        m_instrumentTypeId = instrumentTypeId
    End Sub

#Region "Local Variables"
    ''' <summary>
    ''' Scratch row reused by UpdateDataGrid for each of the six rows it builds.
    ''' </summary>
    Private vDataRow As DataRow
    ''' <summary>
    ''' Scratch column reused by FormatDataGrid while it adds each column.
    ''' </summary>
    Private vDataCol As DataColumn
    ''' <summary>
    ''' The table name must stay equal to the table style's MappingName in FormatDataGrid, or the
    ''' DataGrid will not apply the custom column styles and colouring.
    ''' </summary>
    Private vDataTable As DataTable = New DataTable("ToxXDetail")
    ''' <summary>
    ''' Selects which column's header GenerateHeaderText works out.
    ''' </summary>
    Private enum ColumnHeaderType
        Min
        Max
        Avg
        Alm1
        Alm2
        Alm3
    End enum
    ''' <summary>
    ''' Set once in the constructor and read by FormatDataGrid for the header captions.
    ''' </summary>
    Private ReadOnly m_instrumentTypeId As Utils.InstrumentType
#End Region

    ''' <summary>
    ''' Order matters: the columns and style must exist before UpdateDataGrid writes rows by column
    ''' name. The timer is enabled only after the first fill, so no tick runs against a table
    ''' without columns.
    ''' </summary>
    Private Sub Details_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormatDataGrid()
        UpdateDataGrid()
        PollTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Builds the schema and display style. It must run only once per form, because a second call
    ''' would add column names already present in vDataTable, which DataColumnCollection rejects.
    ''' Every column is String, and its name must match both the key UpdateDataGrid writes and the
    ''' MappingName of one column style below.
    ''' </summary>
    Private Sub FormatDataGrid()

        'Create DataTable
        'GridColumnStyle

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Sen"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Sen"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Type"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Type"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Value"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Value"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Units"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Units"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Min"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Min"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Max"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Max"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Avg"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Avg"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Alm1"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Alm1"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Alm2"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Alm2"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Alm3"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Alm3"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        'add a TableStyle
        Dim ts1 As New DataGridTableStyle
        ' Ties this style to vDataTable by its table name "ToxXDetail".
        ts1.MappingName = "ToxXDetail"
        ' Hides the row selector column, so Column 0 in the formatting handler is the Sensor
        ' column.
        ts1.RowHeadersVisible = False

        'Add textbox column
        Dim TextCol As FormattableTextBoxColumn
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Sen"
        TextCol.HeaderText = "Sensor"
        TextCol.Width = 50
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        ' Every column subscribes the same handler, so each cell of a row is coloured by the same
        ' row status.
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Type"
        TextCol.HeaderText = "Type"
        TextCol.Width = 75
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Value"
        TextCol.HeaderText = "Value"
        TextCol.Width = 75
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Units"
        TextCol.HeaderText = "Units"
        TextCol.Width = 75
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Min"
        ' The caption depends on the instrument type. When GenerateHeaderText returns an empty
        ' string, the column keeps its 50-pixel width but shows a blank header.
        TextCol.HeaderText = GenerateHeaderText(ColumnHeaderType.Min, m_instrumentTypeId)
        TextCol.Width = 50
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Max"
        TextCol.HeaderText = GenerateHeaderText(ColumnHeaderType.Max, m_instrumentTypeId)
        TextCol.Width = 50
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Avg"
        TextCol.HeaderText = GenerateHeaderText(ColumnHeaderType.Avg, m_instrumentTypeId)
        TextCol.Width = 50
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Alm1"
        TextCol.HeaderText = GenerateHeaderText(ColumnHeaderType.Alm1, m_instrumentTypeId)
        TextCol.Width = 50
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Alm2"
        ' Alm2 and Alm3 use fixed captions that do not depend on the instrument type.
        TextCol.HeaderText = "Alm2"
        TextCol.Width = 50
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        'Add textbox column
        TextCol = New FormattableTextBoxColumn
        TextCol.MappingName = "Alm3"
        TextCol.HeaderText = "Alm3"
        TextCol.Width = 50
        TextCol.NullText = ""
        TextCol.Alignment = HorizontalAlignment.Center
        AddHandler TextCol.SetCellFormat, AddressOf Me.FormatGridRow
        ts1.GridColumnStyles.Add(TextCol)

        ' Registers the style with the grid. It takes effect once UpdateDataGrid binds vDataTable.
        DataGrid.TableStyles.Add(ts1)

    End Sub


    ''' <summary>
    ''' For Min, Max, Avg and Alm1, each listed instrument type returns the column's own short name,
    ''' except Utils.InstrumentType.Sirius, which returns an empty string. Any unlisted type also
    ''' falls to Case Else and gets an empty string. For example, (Max, HAZMATCAD) gives "Max", and
    ''' (Min, Sirius) gives "". The result is typed Object and assigned straight to HeaderText.
    ''' </summary>
    private function GenerateHeaderText(mappingId as ColumnHeaderType, instrumentTypeId as Utils.InstrumentType) as Object

        If mappingId = ColumnHeaderType.Min Then
            Select Case instrumentTypeId
                Case Utils.InstrumentType.SAFEMTX
                    Return "Min"
                Case Utils.InstrumentType.Sirius
                    Return String.Empty
                Case Utils.InstrumentType.HAZMATCAD
                    Return "Min"
                Case Utils.InstrumentType.HAZMATCAD_Plus
                    Return "Min"
                Case Utils.InstrumentType.MultiRAE_Plus
                    Return "Min"
                Case Utils.InstrumentType.QRAE_Plus
                    Return "Min"
                Case Utils.InstrumentType.ppbRAE
                    Return "Min"
                Case Utils.InstrumentType.miniRAE_2000
                    Return "Min"
                Case Else
                    Return String.Empty
            End Select
        ElseIf mappingId = ColumnHeaderType.Max Then
            Select Case instrumentTypeId
                Case Utils.InstrumentType.SAFEMTX
                    Return "Max"
                Case Utils.InstrumentType.Sirius
                    Return String.Empty
                Case Utils.InstrumentType.HAZMATCAD
                    Return "Max"
                Case Utils.InstrumentType.HAZMATCAD_Plus
                    Return "Max"
                Case Utils.InstrumentType.MultiRAE_Plus
                    Return "Max"
                Case Utils.InstrumentType.QRAE_Plus
                    Return "Max"
                Case Utils.InstrumentType.ppbRAE
                    Return "Max"
                Case Utils.InstrumentType.miniRAE_2000
                    Return "Max"
                Case Else
                    Return String.Empty
            End Select
        ElseIf mappingId = ColumnHeaderType.Avg Then
            Select Case instrumentTypeId
                Case Utils.InstrumentType.SAFEMTX
                    Return "Avg"
                Case Utils.InstrumentType.Sirius
                    Return String.Empty
                Case Utils.InstrumentType.HAZMATCAD
                    Return "Avg"
                Case Utils.InstrumentType.HAZMATCAD_Plus
                    Return "Avg"
                Case Utils.InstrumentType.MultiRAE_Plus
                    Return "Avg"
                Case Utils.InstrumentType.QRAE_Plus
                    Return "Avg"
                Case Utils.InstrumentType.ppbRAE
                    Return "Avg"
                Case Utils.InstrumentType.miniRAE_2000
                    Return "Avg"
                Case Else
                    Return String.Empty
            End Select
        ElseIf mappingId = ColumnHeaderType.Alm1 Then
            Select Case instrumentTypeId
                Case Utils.InstrumentType.SAFEMTX
                    Return "Alm1"
                Case Utils.InstrumentType.Sirius
                    Return String.Empty
                Case Utils.InstrumentType.HAZMATCAD
                    Return "Alm1"
                Case Utils.InstrumentType.HAZMATCAD_Plus
                    Return "Alm1"
                Case Utils.InstrumentType.MultiRAE_Plus
                    Return "Alm1"
                Case Utils.InstrumentType.QRAE_Plus
                    Return "Alm1"
                Case Utils.InstrumentType.ppbRAE
                    Return "Alm1"
                Case Utils.InstrumentType.miniRAE_2000
                    Return "Alm1"
                Case Else
                    Return String.Empty

            End Select
        End If
    End function
    ''' <summary>
    ''' Picks the fore and back brushes for one cell. It loops over all six rows, works out each
    ''' row's colours from Main's status arrays, and applies them only on the pass where RowCount
    ''' equals e.Row. For example, with e.Row = 2, vGridStatus(2) = "Alarm" and no faults in row 3
    ''' of vGridStatus2, the Sensor cell is black on red and the other cells are white on red.
    ''' </summary>
    Private Sub FormatGridRow(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)

        Dim BrushForeground, BrushBackground As Brush
        ' RowCount runs 0 to 5, the same six rows that UpdateDataGrid creates.
        Dim RowCount As Integer = 0

        ' The branches are checked in order of precedence: Disable or Comm first, then any fault,
        ' then an empty status, then Alarm. Because Or does not short-circuit, all five fault
        ' slots are read on each pass.
        Do
            'set color By Condition and Row
            If Main.vGridStatus(RowCount) = "Disable" Or Main.vGridStatus(RowCount) = "Comm" Then
                BrushForeground = Brushes.LightGray
                BrushBackground = Brushes.LightGray
            ElseIf Main.vGridStatus2(RowCount + 1, 0) = "Fault" Or Main.vGridStatus2(RowCount + 1, 1) = "Fault" Or Main.vGridStatus2(RowCount + 1, 2) = "Fault" Or Main.vGridStatus2(RowCount + 1, 3) = "Fault" Or Main.vGridStatus2(RowCount + 1, 4) = "Fault" Then
                BrushForeground = Brushes.White
                BrushBackground = Brushes.Blue
            ElseIf Main.vGridStatus(RowCount) = "" Then
                BrushForeground = Brushes.Black
                BrushBackground = Brushes.LightGray
            ElseIf Main.vGridStatus(RowCount) = "Alarm" Then
                BrushForeground = Brushes.White
                BrushBackground = Brushes.Red
            End If

            'if Column 0 then black font
            If e.Column = 0 Then
                BrushForeground = Brushes.Black
            End If

            'apply color to the matching row
            If e.Row = RowCount Then
                e.ForeBrush = BrushForeground
                e.BackBrush = BrushBackground
            End If

            RowCount = RowCount + 1
        Loop While RowCount < 6

    End Sub

    ''' <summary>
    ''' Rebuilds the whole table on every call rather than updating cells in place. Row i takes
    ''' element i of each Main array, so every array must hold at least six entries (indexes 0 to
    ''' 5).
    ''' </summary>
    Private Sub UpdateDataGrid()

        'Clear the DataTable
        vDataTable.Rows.Clear()
        Dim RowCount As Integer = 0

        Do
            'Set values into new row
            vDataRow = vDataTable.NewRow()
            ' Sensor numbers are one-based: index 0 shows as 1 and index 5 shows as 6. The integer
            ' is stored as text because the column is String.
            vDataRow("Sen") = RowCount + 1
            vDataRow("Value") = Main.vGridValue(RowCount)
            vDataRow("Type") = Main.vGridType(RowCount)
            vDataRow("Units") = Main.vGridUnits(RowCount)
            vDataRow("Min") = Main.vGridMin(RowCount)
            vDataRow("Max") = Main.vGridMax(RowCount)
            vDataRow("Avg") = Main.vGridAvg(RowCount)
            vDataRow("Alm1") = Main.vGridAlm1(RowCount)
            vDataRow("Alm2") = Main.vGridAlm2(RowCount)
            vDataRow("Alm3") = Main.vGridAlm3(RowCount)

            'Add created row to table
            vDataTable.Rows.Add(vDataRow)

            RowCount = RowCount + 1
        Loop While RowCount < 6

        ' Rebinds the same table on every refresh. The first call is what attaches the table, and
        ' with it the "ToxXDetail" style, to the grid.
        DataGrid.DataSource = vDataTable
    End Sub

    ''' <summary>
    ''' Each tick does a full clear and refill, so the displayed values are never older than one
    ''' timer interval.
    ''' </summary>
    Private Sub PollTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
        UpdateDataGrid()
    End Sub

    ''' <summary>
    ''' Stops the timer before the form goes away, so no tick refills the table after closing.
    ''' </summary>
    Private Sub Details_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        PollTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Me.Close raises Closing, which runs the handler that disables PollTimer.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Me.Close()

    End Sub
End Class
