''' <summary>
''' Lets the user look up warrant records for the employee passed to the constructor, filtered by
''' district, year and an optional date range, and pick one to hand back to the caller. Load
''' restores the saved window and grid settings, sets the caption, icons and status strips, defines
''' the grid columns and fills the year and district drop-downs. View fills a fresh _holdRecords
''' from the screen and sends it to GlobalServerCalls.CheckForWarrants. LoadData then binds that
''' object's Table1 to the grid, sorted by paid date. A row double-click or Return copies the table,
''' raises WarrantSelected with the first column's value and closes the form, and closing saves the
''' window and grid settings.
''' </summary>
Public Class frmViewWarrants

    ''' <summary>
    ''' Carries the warrant number read from column 0 of the grid's current row; it is raised just
    ''' before the form closes.
    ''' </summary>
    Public Event WarrantSelected(ByVal Sender As Object, ByVal warrant As String)

    Private _Mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Sent as the SSN of every lookup, so each instance of this form only ever searches for the
    ''' one employee given to the constructor.
    ''' </summary>
    Private _PassedEmployee As String = ""
    ''' <summary>
    ''' Holds both the request and the result. GetData replaces it on every retrieval, LoadData
    ''' binds its Warrant_DataSet, and ProcessData copies its Table1.
    ''' </summary>
    Private _holdRecords As New LORRALIN.GlobalServerCalls.WarrantLookupData()
    ''' <summary>
    ''' Backs cboYear and is built by LoadDropDowns.
    ''' </summary>
    Private _dtYear As DataTable = New DataTable()

    Public Sub New(ByVal Employee As String)
        InitializeComponent()
        _PassedEmployee = Employee

    End Sub
    Private Sub frmViewWarrants_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Any key press clears the status message, such as the "No records found." text LoadData
        ' sets.
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmViewWarrants_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmViewWarrants_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupIcons()
        LoadSettings()
        setupFormCaption()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, (TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Add_or_Edit), (TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.EditMode))
        ' Grid files are written to the temp folder under the user data path.
        Me.grdMain.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        ' Columns must exist before LoadDropDowns and before any data is bound, and FormatMainGrid
        ' also applies saved grid settings to them. The drop-downs are filled after ClearForm, so
        ' their year and district selections are set last.
        FormatMainGrid()
        _InitialLoad = True
        ClearForm(Me)
        LoadDropDowns()

        _InitialLoad = False
        EnableDisableFields()
    End Sub

    Private Sub frmViewWarrants_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SaveSettings()
    End Sub

    Private Sub mnuView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbView.Click, mnuView.Click
        GetData()
    End Sub

    Private Sub grdMain_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMain.CellDoubleClick
        ' A RowIndex of -1 is the column header row, so double-clicking a header returns nothing.
        If e.RowIndex <> -1 Then
            ProcessData()
        End If
    End Sub

    Private Sub tsbReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReturn.Click, mnuReturn.Click
        ' Return acts on the grid's current row, not on any particular clicked cell.
        ProcessData()
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click, mnuExit.Click
        Me.Close()
    End Sub

 
    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub LoadDropDowns()
        With _dtYear
            ' Clear removes rows but keeps columns, so adding the two columns again would throw on
            ' duplicate names. The empty catch lets the loop refill the existing columns.
            Try
                .Clear()
                .Columns.Add("Key", System.Type.GetType("System.String"))
                .Columns.Add("Description", System.Type.GetType("System.String"))
            Catch ex As Exception

            End Try
            Dim TempDataRow As DataRow
            ' The loop adds 66 rows, 1985 through 2050 inclusive. Key and Description are both the
            ' year text, e.g. "1985", so the selected value is a four-digit year string.
            For MyLoop As Integer = 1985 To 2050
                TempDataRow = _dtYear.NewRow()
                TempDataRow("Key") = MyLoop.ToString()
                TempDataRow("Description") = MyLoop.ToString()
                _dtYear.Rows.Add(TempDataRow)
            Next
        End With
        With cboYear
            .Clear()
            .DataSource = _dtYear
            .ValueMember = "Key"
            .DisplayMember = "Description"
            Try
                ' getFullYear turns the current year into the same four-digit form as Key. Any
                ' exception from it or the assignment is ignored, which leaves the combo on its
                ' default selection.
                .SelectedValue = getFullYear(EntryPoint.MainForm.CurrentYear)
            Catch ex As Exception

            End Try
        End With

        ' ValueMember "No" makes SelectedValue hold the district number, so it can be matched
        ' against CurrentDistrict.
        cboDistrict.DataSource = EntryPoint.DistrictRecord.DistrictDropdown(EntryPoint.MainForm.CurrentYear, False)
        cboDistrict.DisplayMember = "Display"
        cboDistrict.ValueMember = "No"
        cboDistrict.SelectedValue = EntryPoint.MainForm.CurrentDistrict
    End Sub

    Private Sub GetData()
        ' A new lookup object per retrieval means dates and results from an earlier search never
        ' carry over. For example, clearing the end date truly drops the old ToDate.
        _holdRecords = Nothing
        _holdRecords = New LORRALIN.GlobalServerCalls.WarrantLookupData()
        ' Both drop-downs need a selection here, because ToString is called on SelectedValue
        ' directly.
        _holdRecords.District = cboDistrict.SelectedValue.ToString()
        _holdRecords.Year = cboYear.SelectedValue.ToString()
        _holdRecords.SSN = _PassedEmployee

        ' A zero date means no bound. Only dates actually entered are sent, formatted by
        ' getMMDDYYYYDateFromDate.
        If Not isZeroDate(dtpStartDate.DateOnScreen) Then
            _holdRecords.FromDate = getMMDDYYYYDateFromDate(dtpStartDate.DateOnScreen)
        End If
        If Not isZeroDate(dtpEndDate.DateOnScreen) Then
            _holdRecords.ToDate = getMMDDYYYYDateFromDate(dtpEndDate.DateOnScreen)
        End If
        ' LoadData reads the result of this call from _holdRecords.Warrant_DataSet.
        GlobalServerCalls.CheckForWarrants(_holdRecords)
        LoadData()
    End Sub

    Private Sub LoadData()
        Try

            _WarrantBindingSource.DataSource = _holdRecords.Warrant_DataSet
            _WarrantBindingSource.DataMember = "Table1"
            Try
                Dim prop As String = ""
                Dim sort As String = ""
                Dim sortexpression As String = ""

                ' The format gives "gDatePaidSort  ASC", with two spaces because sort starts with
                ' one. The sort uses gDatePaidSort while the grid displays gDatePaid. If the sort
                ' cannot be applied, the rows stay bound unsorted.
                prop = "gDatePaidSort"
                sort = " ASC"

                sortexpression = "{0} {1}"
                _WarrantBindingSource.Sort = String.Format(sortexpression, prop, sort)
            Catch ex As Exception
            End Try
            grdMain.DataSource = _WarrantBindingSource
            grdMain.ReadOnly = True
        Catch ex As Exception
            ' If binding fails, the grid is emptied but kept read-only.
            grdMain.DataSource = Nothing
            grdMain.ClearGrid()
            grdMain.ReadOnly = True
        End Try

        ' The checks run in this order so a missing dataset or missing table is tested before its
        ' rows are counted. All three cases show the same message.
        If _holdRecords.Warrant_DataSet Is Nothing OrElse _holdRecords.Warrant_DataSet.Tables("Table1") Is Nothing OrElse _holdRecords.Warrant_DataSet.Tables("Table1").Rows.Count = 0 Then
            SetFormDisplayStatus(Me, "No records found.")
        End If
        EnableDisableFields()

    End Sub
    Private Sub FormatMainGrid()
        With grdMain
            ' With AutoGenerateColumns off, only the six columns below are shown. Each is mapped
            ' to a field in Table1 through DataPropertyName. Warrant must stay the first column
            ' added, because ProcessData reads index 0. Users reordering the display does not
            ' change that index.
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = False
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' These edit settings are overridden once data arrives, because LoadData sets ReadOnly
            ' to True after binding.
            .Editable = True
            .ReadOnly = False

            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .Columns.Add("Warrant", "Warrant")
            .Columns("Warrant").HeaderText = "Warrant"
            .Columns("Warrant").Width = 70
            .Columns("Warrant").ReadOnly = True
            .Columns("Warrant").Visible = True
            ' Every column is NotSortable, so the row order is always the binding source's
            ' ascending paid-date sort.
            .Columns("Warrant").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Warrant").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Warrant").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Warrant").DataPropertyName = "gWarrant"

            .Columns.Add("DatePaid", "DatePaid")
            .Columns("DatePaid").HeaderText = "Date Paid"
            .Columns("DatePaid").Width = 80
            .Columns("DatePaid").ReadOnly = True
            .Columns("DatePaid").Visible = True
            .Columns("DatePaid").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("DatePaid").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("DatePaid").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("DatePaid").DataPropertyName = "gDatePaid"

            .Columns.Add("PeriodEnd", "PeriodEnd")
            .Columns("PeriodEnd").HeaderText = "PeriodEnd"
            .Columns("PeriodEnd").Width = 80
            .Columns("PeriodEnd").ReadOnly = True
            .Columns("PeriodEnd").Visible = True
            .Columns("PeriodEnd").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PeriodEnd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PeriodEnd").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PeriodEnd").DataPropertyName = "gPeriodEnd"

            .Columns.Add("Status", "Status")
            .Columns("Status").HeaderText = "Status"
            .Columns("Status").Width = 60
            .Columns("Status").ReadOnly = True
            .Columns("Status").Visible = True
            .Columns("Status").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Status").DataPropertyName = "gStatus"

            .Columns.Add("Amount", "Amount")
            .Columns("Amount").HeaderText = "Amount"
            .Columns("Amount").Width = 100
            .Columns("Amount").ReadOnly = True
            .Columns("Amount").Visible = True
            .Columns("Amount").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Amount").DataPropertyName = "gAmount"
            .Columns.Add("Comment", "Comment")
            .Columns("Comment").HeaderText = "Comment"
            .Columns("Comment").Width = 210
            .Columns("Comment").ReadOnly = True
            .Columns("Comment").Visible = True
            .Columns("Comment").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Comment").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Comment").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Comment").DataPropertyName = "gComment"
        End With
        ' Saved settings are applied only after all columns exist. The key must match the one
        ' SaveSettings uses.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmViewWarrantsGrid")
    End Sub

  
    Private Function ProcessData() As Boolean
        '4. Call event procedure
        Dim nAcct As String = ""
        Try
            '5. Get data from screen
            nAcct = CType(grdMain.Item(0, grdMain.RowIndex).Value, String)

        Catch ex As Exception

        End Try

        ' A blank warrant keeps the form open and raises no event.
        If Not nAcct.Trim() = "" Then
            Try
                ' Copy gives an independent table, so the rows remain in _Warrant_DataTable after
                ' this form and _holdRecords are gone. If the copy fails, the selection still goes
                ' ahead.
                _Warrant_DataTable = _holdRecords.Warrant_DataSet.Tables("Table1").Copy()
            Catch ex As Exception
            End Try
            _LastSelectedWarrant = nAcct
            ' The event is raised before Close, so handlers run while the form is still open.
            RaiseEvent WarrantSelected(Me, nAcct)
            Me.Close()
        End If


    End Function

    Private Sub EnableDisableFields()

    End Sub

    Private Sub LoadSettings()
        Dim frmTemp As Form
        frmTemp = Me
        ' The size 681 by 497 is passed along with the form to the settings loader.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(frmTemp, 681, 497, "")

    End Sub
    Private Sub SaveSettings()
        Dim frmTemp As Form
        frmTemp = Me
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(frmTemp, "")

        ' Grid layout is saved under the same key that FormatMainGrid loads from.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmViewWarrantsGrid")
    End Sub
    Private Sub setupFormCaption()
        ' The caption is set only when a current district exists. If the district lookup throws,
        ' the caption falls back to UserDiNo followed by " - NO NAME".
        If Not EntryPoint.MainForm.CurrentDistrict.Trim = "" Then
            Try
                Dim desc As String = ""
                desc = EntryPoint.DistrictRecord.DisplayDistrict(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear)
                TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "View Warrants", desc)
            Catch ex As Exception
                TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "View Warrants", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & " - NO NAME")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The menu items and toolbar buttons for the same action share one icon and tooltip. The
    ''' toolbar Return tip adds [F4].
    ''' </summary>
    Private Sub SetupIcons()
        With mnuReturn
            .ToolTipText = "Return"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        End With
        With mnuExit
            .ToolTipText = "Close [F12]"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        End With
        With mnuPrint
            .ToolTipText = "Print this Form [F11]"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        End With
        With mnuView
            .ToolTipText = "Retrieve Data [F3]"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap()
        End With

        With tsbReturn
            .ToolTipText = "Return [F4]"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        End With

        With tsbExit
            .ToolTipText = "Close [F12]"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        End With

        With tsbPrintScreen
            .ToolTipText = "Print this Form [F11]"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        End With

        With tsbView
            .ToolTipText = "Retrieve Data [F3]"
            .Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap()
        End With

        ' The form's own icon is set separately from the toolbar images.
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub


    Private Sub cboYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYear.SelectedIndexChanged
    End Sub

    Private Sub cboDistrict_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDistrict.SelectedIndexChanged

    End Sub

End Class
