''' <summary>
''' Shows a window of fault flags for six sensors of one instrument and keeps it current by polling.
''' On load, FormatDataGrid builds six string columns and a matching grid style whose columns all
''' raise SetCellFormat into FormatGridRow. UpdateDataGrid then fills a heading row and six sensor
''' rows, and PollTimer is started. Each timer tick rebuilds the rows from the vGridFault arrays,
''' while cell colours are chosen separately from vGridStatus2 as each cell paints. Closing the form
''' stops the timer.
''' </summary>
Public Class Faults
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal instrumentNumber As Integer, ByVal instrumentTypeId As Utils.InstrumentType)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The caption joins the instrument number with the description Utils gives for the type,
        ' so instrument 2 shows as "Instrument 2 - " followed by that description.
        Me.Text = String.Format("Instrument {0} - {1}", instrumentNumber, Utils.InstrumentTypeDescription(instrumentTypeId))
        ' Fixed at construction, so each form instance is tied to one instrument type for its
        ' whole life.
        m_instrumentTypeId = instrumentTypeId
    End Sub

    ''' <summary>
    ''' Scratch references reused while building columns and rows; no other method relies on what
    ''' they hold between calls.
    ''' </summary>
    Private vDataRow As DataRow
    Private vDataCol As DataColumn
    ''' <summary>
    ''' The table name must equal the MappingName of the grid style built in FormatDataGrid,
    ''' otherwise the DataGrid ignores the style and shows default columns without the colouring
    ''' handler.
    ''' </summary>
    Private vDataTable As New DataTable("ToxXFaults")
    Private ReadOnly m_instrumentTypeId As Utils.InstrumentType

    Private Sub Faults_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns must exist before UpdateDataGrid writes to them by name, and the timer starts
        ' only after the first fill, so a tick never runs against a table without columns.
        FormatDataGrid()
        UpdateDataGrid()
        PollTimer.Enabled = True
    End Sub

    Private Sub FormatDataGrid()
        'setup column names
        vDataCol = New DataColumn
        ' All six columns are strings so the heading row can sit in the same table as the data;
        ' sensor numbers and the word Fault are both stored as text.
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Sen"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Sen"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Missing"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Missing"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Power"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Power"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Cal"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Cal"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "EOL"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "EOL"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Fault"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Fault"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        'Add grid style
        Dim tblFaultStyle As DataGridTableStyle
        Dim cellStyleSen, cellStyleMissing, cellStylePower, cellStyleCal, cellStyleEOL, cellStyleFault As FormattableTextBoxColumn

        tblFaultStyle = New DataGridTableStyle
        tblFaultStyle.MappingName = "ToxXFaults"
        tblFaultStyle.RowHeadersVisible = False

        ' Column styles are added in table order, so each one's index in GridColumnStyles, which
        ' becomes e.Column in FormatGridRow, runs from 0 for Sen to 5 for Fault.
        cellStyleSen = New FormattableTextBoxColumn
        cellStyleSen.MappingName = "Sen"
        cellStyleSen.HeaderText = "Sen"
        cellStyleSen.Width = 60
        ' An empty NullText makes cells that UpdateDataGrid left unset, meaning no fault, paint
        ' blank instead of showing the null placeholder.
        cellStyleSen.NullText = ""
        cellStyleSen.Alignment = HorizontalAlignment.Center
        ' Every column shares this one handler, so all colouring decisions live in FormatGridRow.
        AddHandler cellStyleSen.SetCellFormat, New FormatCellEventHandler(AddressOf FormatGridRow)
        tblFaultStyle.GridColumnStyles.Add(cellStyleSen)

        cellStyleMissing = New FormattableTextBoxColumn
        cellStyleMissing.MappingName = "Missing"
        cellStyleMissing.HeaderText = "Missing"
        cellStyleMissing.Width = 90
        cellStyleMissing.NullText = ""
        cellStyleMissing.Alignment = HorizontalAlignment.Center
        AddHandler cellStyleMissing.SetCellFormat, New FormatCellEventHandler(AddressOf FormatGridRow)
        tblFaultStyle.GridColumnStyles.Add(cellStyleMissing)

        cellStylePower = New FormattableTextBoxColumn
        cellStylePower.MappingName = "Power"
        cellStylePower.HeaderText = "Power"
        cellStylePower.Width = 90
        cellStylePower.NullText = ""
        cellStylePower.Alignment = HorizontalAlignment.Center
        AddHandler cellStylePower.SetCellFormat, New FormatCellEventHandler(AddressOf FormatGridRow)
        tblFaultStyle.GridColumnStyles.Add(cellStylePower)

        cellStyleCal = New FormattableTextBoxColumn
        cellStyleCal.MappingName = "Cal"
        cellStyleCal.HeaderText = "Cal"
        cellStyleCal.Width = 90
        cellStyleCal.NullText = ""
        cellStyleCal.Alignment = HorizontalAlignment.Center
        AddHandler cellStyleCal.SetCellFormat, New FormatCellEventHandler(AddressOf FormatGridRow)
        tblFaultStyle.GridColumnStyles.Add(cellStyleCal)

        cellStyleEOL = New FormattableTextBoxColumn
        cellStyleEOL.MappingName = "EOL"
        cellStyleEOL.HeaderText = "EOL"
        cellStyleEOL.Width = 90
        cellStyleEOL.NullText = ""
        cellStyleEOL.Alignment = HorizontalAlignment.Center
        AddHandler cellStyleEOL.SetCellFormat, New FormatCellEventHandler(AddressOf FormatGridRow)
        tblFaultStyle.GridColumnStyles.Add(cellStyleEOL)

        cellStyleFault = New FormattableTextBoxColumn
        cellStyleFault.MappingName = "Fault"
        cellStyleFault.HeaderText = "Fault"
        cellStyleFault.Width = 90
        cellStyleFault.NullText = ""
        cellStyleFault.Alignment = HorizontalAlignment.Center
        AddHandler cellStyleFault.SetCellFormat, New FormatCellEventHandler(AddressOf FormatGridRow)
        tblFaultStyle.GridColumnStyles.Add(cellStyleFault)

        DataGrid.TableStyles.Add(tblFaultStyle)
    End Sub

    ''' <summary>
    ''' Called for each cell as it is painted. The cell in row and column col + 1 takes the status
    ''' vGridStatus2(row, col), so row covers the heading row plus six sensors and col covers the
    ''' five fault columns.
    ''' </summary>
    Private Sub FormatGridRow(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)
        Dim fg As Brush
        Dim bg As Brush

        ' Scans every status entry on each paint call and keeps only the match for the cell being
        ' drawn; painting row 3 in the Power column, index 2, takes vGridStatus2(3, 1).
        For row As Integer = 0 To 6
            For col As Integer = 0 To 4
                ' An empty status paints light gray on light gray, which hides any text in the
                ' cell; a status of Fault paints white on blue.
                If vGridStatus2(row, col) = "" Then
                    fg = Brushes.LightGray
                    bg = Brushes.LightGray
                End If
                If vGridStatus2(row, col) = "Fault" Then
                    fg = Brushes.White
                    bg = Brushes.Blue
                End If
                If e.Row = row And e.Column = col + 1 Then
                    e.ForeBrush = fg
                    e.BackBrush = bg
                End If
                ' The Sen column and the heading row are always drawn black on light gray,
                ' overriding any status colour, so vGridStatus2 entries for row 0 have no visible
                ' effect.
                If (e.Column = 0) Or (e.Row = 0) Then
                    e.ForeBrush = Brushes.Black
                    e.BackBrush = Brushes.LightGray
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the whole table on every call, so a fault that has cleared disappears on the next
    ''' poll instead of lingering.
    ''' </summary>
    Private Sub UpdateDataGrid()
        'clear datatable for repopulation
        vDataTable.Rows.Clear()

        'create a new datarow
        vDataRow = vDataTable.NewRow

        'Load the Headings

        vDataRow("Sen") = "Sensor"
        ' Row 0 holds the headings as ordinary data, which is why FormatGridRow forces row 0 to
        ' heading colours.
        vDataRow("Missing") = "Missing"
        vDataRow("Power") = "Power"
        vDataRow("Cal") = "Calibration"
        vDataRow("EOL") = "End of Life"
        vDataRow("Fault") = "General"

        'add row to table
        vDataTable.Rows.Add(vDataRow)

        'Load the Data
        For vCount As Integer = 0 To 5

            'create a new datarow
            vDataRow = vDataTable.NewRow

            ' Sensors are shown as 1 to 6 while the arrays are indexed 0 to 5; the integer is
            ' stored as text in the string column.
            vDataRow("Sen") = vCount + 1

            'Missing = Fault
            If vGridFaultMissing(vCount) <> "" Then
                ' Any non-empty entry counts as a fault and only the word Fault is shown, never
                ' the entry's own text; columns with no fault stay null and paint blank.
                vDataRow("Missing") = "Fault"
            End If

            'Power = Fault
            If vGridFaultPower(vCount) <> "" Then
                vDataRow("Power") = "Fault"
            End If

            'Calibration = fault
            If vGridFaultCal(vCount) <> "" Then
                vDataRow("Cal") = "Fault"
            End If

            'End of Life = fault
            If vGridFaultEOL(vCount) <> "" Then
                vDataRow("EOL") = "Fault"
            End If

            'General = fault
            If vGridFaultSensor(vCount) <> "" Then
                vDataRow("Fault") = "Fault"
            End If

            'add row to table
            vDataTable.Rows.Add(vDataRow)

        Next vCount

        ' The same table is assigned on every poll; its rows have already been replaced in place,
        ' so the grid shows the new contents.
        DataGrid.DataSource = vDataTable

    End Sub

    ''' <summary>
    ''' Each tick repeats the full rebuild, so the display lags the fault arrays by at most one
    ''' timer interval.
    ''' </summary>
    Private Sub PollTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
        UpdateDataGrid()

    End Sub

    Private Sub Faults_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Stopping the timer here keeps ticks from rebuilding the table while the form is closing.
        PollTimer.Enabled = False
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Closing raises Faults_Closing, which stops the poll timer before the form goes away.
        Me.Close()
    End Sub
End Class
