' Shows warrant rows from a data table in a read-only grid and lets the user pick one, which is
' handed back to whoever listens for WarrantSelected. On load the form applies icons, saved size,
' caption and status strip, builds six bound columns, then binds the data and reselects the last
' warrant chosen. A double-click on a data row and the Return command both go through ProcessData,
' which reads the first column of the current row, raises the event, remembers the warrant and
' closes the form. Form and grid layout are saved on closing under the same key used when the grid
' is built.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmWarrantGrid
    ''' <summary>
    ''' Carries the text of the first grid column for the chosen row. It is raised before the form
    ''' closes, so handlers run while this form is still open.
    ''' </summary>
    Public Event WarrantSelected(ByVal Sender As Object, ByVal warrant As String)
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Created in Load and tied to this form; it is not created anywhere else in this form.
    ''' </summary>
    Private _SSManager As TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' True only while the first LoadData call made from Load is running.
    ''' </summary>
    Private _InitialLoad As Boolean = False

#Region "Form Specific Routines"

#Region "Events"
    ''' <summary>
    ''' Any key press or mouse movement over the form clears its status text.
    ''' </summary>
    Private Sub frmWarrantGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub
    Private Sub frmWarrantGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Order matters: the columns must exist before FormatMainGrid restores saved grid settings,
    ''' and both must be in place before LoadData binds the table, because automatic column
    ''' generation is turned off.
    ''' </summary>
    Private Sub frmWarrantGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupIcons()
        LoadSettings()
        setupFormCaption()

        _SSManager = New TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.None, TELTANOREnumerations.DATA_FORM_MODE.View_Only)

        ' Folder under the user data path, with a trailing backslash, where the grid writes any
        ' file it saves.
        grdMain.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        FormatMainGrid()

        _InitialLoad = True
        LoadData()
        _InitialLoad = False

        EnableDisableFields()
    End Sub
    Private Sub frmWarrantGrid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'always save form and grid settings
        SaveSettings()
    End Sub

    Private Sub grdMain_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMain.CellDoubleClick
        ' Row index -1 is the header row, so a double-click on a column header does not pick a
        ' warrant. ProcessData then reads the grid's current row rather than e.RowIndex.
        If e.RowIndex <> -1 Then
            ProcessData()
        End If
    End Sub

#End Region

#Region "Menubar"

    Private Sub tsbReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReturn.Click, mnuReturn.Click
        ProcessData()
    End Sub

#End Region

#Region "Toolbar"

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click, mnuExit.Click
        Me.Close()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region

#End Region

#Region "Subs and Functions"

    Private Sub LoadData()
        ClearForm(Me)

        Try
            ' Binding goes through the binding source rather than straight to the table. If
            ' binding throws, the grid is emptied and left read-only, so the form still opens with
            ' no rows.
            _WarrantBindingSource.DataSource = _Warrant_DataTable
            grdMain.DataSource = _WarrantBindingSource
            ' This overrides the ReadOnly = False set in FormatMainGrid, so the grid can be
            ' browsed but not edited.
            grdMain.ReadOnly = True
        Catch ex As Exception
            grdMain.DataSource = Nothing
            grdMain.ClearGrid()
            grdMain.ReadOnly = True
        End Try

        'go back to last selected warrant
        Try
            ' Compares the first column of each row with the stored warrant. The loop does not
            ' stop at a match, so if several rows match, the last one ends up selected. Any
            ' exception ends the search silently and leaves the selection as it stood.
            For ii As Integer = 0 To grdMain.RowCount - 1
                If grdMain.GetCellValue(0, ii).ToString = _LastSelectedWarrant Then
                    grdMain.GoToRow(ii)
                End If
            Next
        Catch ex As Exception

        End Try

        EnableDisableFields()
    End Sub

    Private Sub FormatMainGrid()
        With grdMain
            ' With automatic generation off, only the six columns below appear. Each is filled
            ' through its DataPropertyName, so the table's column names (gWarrant, gDatePaid and
            ' so on) must match these strings.
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = False
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            'add columns
            .Columns.Add("Warrant", "Warrant")
            .Columns("Warrant").HeaderText = "Warrant"
            .Columns("Warrant").Width = 70
            .Columns("Warrant").ReadOnly = True
            .Columns("Warrant").Visible = True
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

            ' Restores saved layout for the columns just added. The key must match the one used in
            ' SaveSettings, or saved layouts will not be found.
            TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmWarrantGridGrid")
        End With
    End Sub

    Private Function ProcessData() As Boolean
        Dim _selectedWarrant As String = ""

        Try
            ' If there is no current row, the exception is swallowed and the value stays empty, so
            ' nothing is raised and the form stays open.
            _selectedWarrant = grdMain(0, grdMain.RowIndex).Value
        Catch ex As Exception

        End Try

        ' A blank or all-space warrant is ignored. Otherwise the event fires first, then the
        ' warrant is stored so the next LoadData can reselect it, and then the form closes.
        If _selectedWarrant.Trim <> "" Then
            RaiseEvent WarrantSelected(Me, _selectedWarrant)
            _LastSelectedWarrant = _selectedWarrant

            Me.Close()
        End If
    End Function

    Private Sub EnableDisableFields()
    End Sub

#Region "Load Settings"

    Private Sub LoadSettings()
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 812, 592, "")
    End Sub

    ''' <summary>
    ''' Called on every close, whether through Exit, the window close box or after a selection.
    ''' </summary>
    Private Sub SaveSettings()
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmWarrantGridGrid")
    End Sub

#End Region

    Private Sub setupFormCaption()
        ' With no current district the caption is left untouched. If looking up the district name
        ' throws, the caption falls back to the user's number followed by " - NO NAME".
        If MainForm.CurrentDistrict.Trim <> "" Then
            Try
                Dim _districtName As String = DistrictRecord.DisplayDistrict(MainForm.CurrentDistrict, MainForm.CurrentYear)
                TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "View Warrants", _districtName, "TELTANOR/OASIS")
            Catch ex As Exception
                TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "View Warrants", TELTANORNetBase.TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The menu and toolbar items for Return, Exit and Print share the same icons, so both routes
    ''' look alike. The form's own icon is set last.
    ''' </summary>
    Private Sub SetupIcons()
        'menu strip
        mnuReturn.ToolTipText = "Return"
        mnuReturn.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        mnuExit.ToolTipText = "Close [F12]"
        mnuExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        'tool strip
        tsbReturn.ToolTipText = "Return [F3]"
        tsbReturn.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbExit.ToolTipText = "Close [F12]"
        tsbExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        Icon = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub

#End Region

End Class
