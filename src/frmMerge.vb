Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.SaveCustomSettings
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.ConstantsAndStructures.DataTypes

Public Class frmMerge

    Inherits System.Windows.Forms.Form

#Region " Attributes "

    Private _Mode As DATA_FORM_MODE
    Private _CurrentRec As MergeTransfer
    Private _IsDirty As Boolean = False
    Private _LN As LinkNode
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private _dtSelectTrans As DataTable = New DataTable
    Private _ShowOffset As Boolean = False
    Private _InitialLoad As Boolean = False
    Private _SavedClicked As Boolean = False

#End Region

#Region " Properties "

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            _Mode = Value
            EnableDisableFields()
        End Set
    End Property

#End Region

#Region " Construction/Destruction "

    Public Sub New(ByVal mode As DATA_FORM_MODE, ByRef rec As MergeTransfer, ByVal pLN As LinkNode)
        '
        ' This call is required by the Windows Form Designer.
        '
        InitializeComponent()
        ' Setting Mode calls EnableDisableFields, which touches controls, so this must stay after
        ' InitializeComponent.
        Me.Mode = mode
        _CurrentRec = rec
        _LN = pLN
    End Sub

#End Region

    Private Sub frmMerge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'always limit our keyboard messages
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on every mouse move over the form, so it runs very
    ''' often.
    ''' </summary>
    Private Sub frmMerge_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmMerge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupIcons()
        LoadDropdowns()
        LoadSettings()
        ShowDistrictCaption()

        'set up our status strip on our form
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ' The status strip is set up before LoadData so that it exists while the data loads.
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.JustReady, Mode)

        'special file save location
        grdMain.FileSaveLocation = TELTANORPathDataQCCUser & "\temp\"

        'format the main grid
        FormatMainGrid()

        _IsDirty = False
        ' _InitialLoad is True only during this call, which is what lets LoadData clear the form
        ' and fill the header.
        _InitialLoad = True
        LoadData()
        _InitialLoad = False
        ' Run again after the data fill so the final editable state is applied last.
        EnableDisableFields()

    End Sub

    Private Sub frmMerge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'if the user cancels or the save fails, keep the form open
        If _IsDirty Then
            ' Cancel keeps the form open. No closes without saving, and Yes closes only if
            ' SaveData returns True.
            Dim result As DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf result = DialogResult.Yes Then
                'make sure our save worked, if so, then we close, otherwise, we
                'need to stay open and let them try again
                If Not SaveData() Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        'always save the form settings
        SaveSettings()
    End Sub

#Region " Button Handlers "

    Private Sub tsbShowOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowOffset.Click, mnuShowOffset.Click
        _ShowOffset = Not _ShowOffset
        tsbShowOffset.Checked = _ShowOffset
        mnuShowOffset.Checked = _ShowOffset

        'get the latest data
        LoadData()
    End Sub

    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click, mnuSave.Click
        ' Blocks a second save while the first is still running. SaveData shows message boxes and
        ' a dialog that keep processing input, so another click or F9 could otherwise start a
        ' nested save. The flag is cleared only after SaveData returns.
        If _SavedClicked Then Exit Sub
        _SavedClicked = True
        SaveData()
        _SavedClicked = False
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click, mnuExit.Click
        Close()
    End Sub

    Private Sub mnuGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        grdMain.OutputGrid()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, tsbPrintScreen.Click
        'print the form
        PrintForm(Me, True, True)
    End Sub

#End Region

#Region " Data Logic "

    Private Sub LoadDropdowns()

        '**************************************************************************
        ' District Dropdown (need for merge selection)
        '**************************************************************************
        '
        Me.cboDistrict.DataSource = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
        cboDistrict.DisplayMember = "Display"
        cboDistrict.ValueMember = "No"
        ' This is only the starting value. The first load replaces it with the record's district.
        cboDistrict.SelectedValue = MainForm.CurrentDistrict

        '**************************************************************************
        'create special data table for summary type
        '**************************************************************************
        '
        With _dtSelectTrans
            ' Clear removes rows only. The columns below are added on every call, so a second call
            ' would throw on the duplicate column names.
            .Clear()
            Dim dcColumn As DataColumn
            Dim drRow As DataRow

            'Create Key Column
            dcColumn = New DataColumn("Key")
            dcColumn.DataType = System.Type.GetType("System.String")
            .Columns.Add(dcColumn)

            'Create Description Column
            dcColumn = New DataColumn("Description")
            dcColumn.DataType = System.Type.GetType("System.String")
            .Columns.Add(dcColumn)

            drRow = .NewRow()
            drRow("Key") = "D"
            drRow("Description") = "Detail Accounts"
            .Rows.Add(drRow)

            '**********************************************************
            'Create Second Row - Summary Accounts
            '
            drRow = .NewRow()
            drRow("Key") = "S"
            drRow("Description") = "Summary Accounts"
            .Rows.Add(drRow)
        End With

        With cboSummType
            .Clear()

            .DataSource = Me._dtSelectTrans
            .ValueMember = "Key"
            .DisplayMember = "Description"

            Try
                ' The default is the first row, "D". It is replaced on the first load by the
                ' record's SummaryFlag, which should match a Key of "D" or "S".
                .SelectedIndex = 0
            Catch ex As Exception
            End Try
        End With

    End Sub

    Private Sub LoadData()
        Try
            If _ShowOffset Then
                ' The button and menu captions name the view the next click will switch to, not
                ' the one now shown.
                tsbShowOffset.Text = "Show Transfer"
                mnuShowOffset.Text = "Show Transfer"
                grpGrid.Text = "Generated Offset Accounts"
            Else
                tsbShowOffset.Text = "Show Offset"
                mnuShowOffset.Text = "Show Offset"
                grpGrid.Text = "Transfer Accounts"
            End If

            With _CurrentRec

                ' Header fields are filled only on the first load. Toggling the offset view later
                ' rebuilds just the grid and totals, so an edited description is kept.
                If _InitialLoad Then
                    'clear the screen
                    ClearForm(Me)

                    'display our record data
                    Me.cboDistrict.SelectedValue = .District
                    Me.txtTransCode.Text = .TransType
                    Me.dtpDate.Value = .UpdateDate
                    ' The header description comes from the first account. With an empty Accounts
                    ' array this throws, and the Catch below leaves the screen unfilled and shows
                    ' the error.
                    Me.txtDescription.Text = .Accounts(0).TransferDescription
                    Me.cboSummType.SelectedValue = .SummaryFlag
                End If

                Dim totDeb As Double = 0
                Dim totCred As Double = 0

                'populate our grid
                grdMain.ClearGrid()

                ' The grid row is counted apart from i because filtered rows are skipped. The Ln
                ' column shows the position in Accounts, so it can have gaps: with types T, O, T
                ' the transfer view shows Ln 1 and 3.
                Dim row As Integer = -1
                For i As Integer = 0 To UBound(.Accounts)

                    If _ShowOffset Then

                        'check for Offset record type
                        If .Accounts(i).AccountType.Trim = "O" Then

                            Me.grdMain.AddRow()
                            row += 1
                            Me.grdMain.SetCellValue(0, row, (i + 1).ToString)
                            Me.grdMain.SetCellValue(1, row, .Accounts(i).AccountClass.Trim)
                            Me.grdMain.SetCellValue(2, row, .Accounts(i).DebitAmount.Trim)
                            Me.grdMain.SetCellValue(3, row, .Accounts(i).CreditAmount.Trim)
                            Me.grdMain.SetCellValue(4, row, .Accounts(i).District.Trim)
                            Me.grdMain.SetCellValue(5, row, .Accounts(i).AccountDescription.Trim)

                        End If

                    Else
                        'we need to make sure we don't disiplay Offset account types
                        If .Accounts(i).AccountType.Trim <> "O" Then

                            Me.grdMain.AddRow()
                            row += 1
                            Me.grdMain.SetCellValue(0, row, (i + 1).ToString)
                            Me.grdMain.SetCellValue(1, row, .Accounts(i).AccountClass.Trim)
                            Me.grdMain.SetCellValue(2, row, .Accounts(i).DebitAmount.Trim)
                            Me.grdMain.SetCellValue(3, row, .Accounts(i).CreditAmount.Trim)
                            Me.grdMain.SetCellValue(4, row, .Accounts(i).District.Trim)
                            Me.grdMain.SetCellValue(5, row, .Accounts(i).AccountDescription.Trim)

                        End If
                    End If

                    'offset records are left out of the totals
                    If .Accounts(i).AccountType.Trim <> "O" Then
                        ' Totals always cover only non-offset accounts, even in the offset view.
                        ' An amount that CDbl cannot read, such as a blank one, adds nothing.
                        Try
                            totDeb += CDbl(.Accounts(i).DebitAmount.Trim)
                        Catch ex As Exception

                        End Try

                        Try
                            totCred += CDbl(.Accounts(i).CreditAmount.Trim)
                        Catch ex As Exception

                        End Try
                    End If
                Next

                Me.txtTotalDebits.Text = String.Format("{0:C}", totDeb)
                Me.txtTotalCredits.Text = String.Format("{0:C}", totCred)

                ' With debits 150.00 and credits 100.00, dif is 50, so the debit difference shows
                ' $50.00 and the credit difference shows $0.00. When credits are larger, dif is
                ' negative and goes to the credit box as a negative amount. When they are equal,
                ' both boxes show zero.
                Dim dif As Double = totDeb - totCred
                If dif > 0 Then
                    Me.txtDiffDebits.Text = String.Format("{0:C}", dif)
                    Me.txtDiffCredits.Text = String.Format("{0:C}", 0)
                Else
                    Me.txtDiffDebits.Text = String.Format("{0:C}", 0)
                    Me.txtDiffCredits.Text = String.Format("{0:C}", dif)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Payroll Transfers")
        End Try
    End Sub

    'this routine will save the current data record..it will return false
    'if for some reason it could not be saved.
    Private Function SaveData() As Boolean
        Dim retval As Boolean

        'make sure debits and credits are the same
        If txtTotalCredits.Text.Trim <> txtTotalDebits.Text.Trim OrElse txtTotalDebits.Text.Trim = "" Then
            ' This check compares the currency text that LoadData wrote, not the raw sums. Amounts
            ' that differ by less than a cent therefore count as balanced, and the check sees only
            ' the totals from the last LoadData.
            MsgBox("Debits and Credits must balance.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Return False
        End If

        'save data from screen to current record (saves always use the _CurrentRec object)
        With _CurrentRec
            'set our update mode
            .UpdateMode = MergeTransfer.UpdateModes.UpdateMode

            'copy the fields from the screen into the current record object
            'note, we assume that the information has been validated
            '********************************************************************
            '       note - cast all text prop of that data type (text, checkbox, numeric)
            '******************************************************************************
            .Description = CType(Me.txtDescription.Text, String)

            ' On success the assigned transaction number is shown and the form is closed here.
            ' That close runs FormClosing, which also saves the form and grid settings.
            If .UpdateTransfer Then
                MsgBox(.TransactionNumber.Trim, MsgBoxStyle.OkOnly, "Payroll Transfers")
                'close our form
                Me.Close()

                'return value of our save operation
                retval = True
            Else
                'check for an error requiring a manual number
                If .DBErrorMessage.Trim = "Error: Merge Transaction Number is required." OrElse .DBErrorMessage.Trim = "Error: Odometer NOT FOUND, auto-numbering is disabled.  Send manually assigned number." Then
                    'we need to call our frmManualNumber to get a user manually assigned number
                    Dim pFrmManualNumber As New frmManualNumber()
                    ' Manual numbering is offered only for the two exact server messages tested
                    ' above. Any other wording falls through to the plain error box below. After
                    ' the dialog closes, the outcome is read from _ManualNumEntered and
                    ' _SetManualNumber.
                    pFrmManualNumber.ShowDialog(Me)
                    pFrmManualNumber.Dispose()

                    ' The manual number is padded to six digits, so "42" becomes "000042". A
                    ' longer entry is kept as is, not cut.
                    If _ManualNumEntered Then
                        'update current record with manually assigned number
                        .ManualTransNumber = _SetManualNumber.PadLeft(6, "0"c)

                        'we got our manual number, so now we try again to update the transaction
                        If .UpdateTransfer() Then
                            MsgBox(.TransactionNumber.Trim, MsgBoxStyle.OkOnly, "Payroll Transfers")
                            'close our form
                            Me.Close()
                            ' Only one retry is made with the manual number. A second failure just
                            ' shows the server message and does not ask for another number.
                            Return True
                        Else
                            MsgBox(.DBErrorMessage, MsgBoxStyle.OkOnly, "Payroll Transfers")
                            Return False
                        End If
                    Else
                        ' If no manual number was entered, this returns False without a message,
                        ' which keeps the form open when called from FormClosing.
                        Return False
                    End If
                Else
                    MsgBox(.DBErrorMessage, MsgBoxStyle.OkOnly, "Payroll Transfers")
                    'return value of our save operation
                    retval = False
                End If
            End If
        End With
        Return retval
    End Function

#End Region

#Region " User Interface Utilities "

    'this routine will enable/disable fields based upon the current
    'form mode.  it should be called whenever the form mode is changed
    Private Sub EnableDisableFields()
        ' These editable states do not depend on Mode. Only the description can ever be edited.
        Me.cboDistrict.Editable = False
        Me.txtTransCode.Editable = False
        Me.dtpDate.Editable = False
        Me.txtDescription.Editable = True
        Me.cboSummType.Editable = False

        ' With security flag "R", save is disabled. For other flags the enabled state of save is
        ' left as it is.
        If GlobalSecurityFlag = "R" Then
            'disable save
            Me.mnuSave.Enabled = False
            Me.tsbSave.Enabled = False
        End If
    End Sub

    'this routine will load the user specific settings (size location etc)
    Private Sub LoadSettings()
        'load the previously saved size and location
        LoadFormSettings(Me, 950, 605, "")
    End Sub

    'this routine will save the users settings (like size location)
    Private Sub SaveSettings()
        'save the current size and location for future instantiations
        SaveFormSettings(Me, "")

        'save our grid settings
        SaveGridSettings(Me.grdMain, True, True, True, "frmMergeGrid")
    End Sub

    Private Sub ShowDistrictCaption()
        'put the district on the form
        If MainForm.CurrentDistrict.Trim <> "" Then
            ' The caption is set only when a current district exists. Otherwise it is left
            ' unchanged.
            Try
                Dim district As String = DistrictRecord.DisplayDistrict(MainForm.CurrentDistrict, MainForm.CurrentYear)

                SetupFormCaption(Me, _LN.Text, district, "TELTANOR/OASIS")
            Catch ex As Exception
                ' If the district lookup fails, the caption falls back to the user district number
                ' with "NO NAME".
                SetupFormCaption(Me, _LN.Text, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End If
    End Sub

#End Region

#Region " Grid Functions "

    ''' <summary>
    ''' Column order here sets the indexes 0 to 5 used by SetCellValue in LoadData. The columns must
    ''' exist before LoadGridSettings runs at the end, so the saved layout has columns to apply to.
    ''' </summary>
    Private Sub FormatMainGrid()

        With grdMain
            'set the grid fonts
            .GridFont = New System.Drawing.Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New System.Drawing.Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            'control data entry at the grid level
            .Editable = False
            .ReadOnly = True     'not editable 
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Create tbColumn object
            .Columns.Add("Line", "Line") 'Line number
            .Columns("Line").HeaderText = "Ln"
            .Columns("Line").Width = 25
            .Columns("Line").ReadOnly = True
            .Columns("Line").Visible = True
            .Columns("Line").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Line").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Line").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("Acct", "Acct") 'Account number
            .Columns("Acct").HeaderText = DistrictRecord.AccountTitle(MainForm.CurrentDistrict, MainForm.CurrentYear)
            .Columns("Acct").Width = 350
            .Columns("Acct").ReadOnly = True
            .Columns("Acct").Visible = True
            .Columns("Acct").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Acct").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Acct").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("Debit", "Debit") 'Debit number
            .Columns("Debit").HeaderText = "Debit"
            .Columns("Debit").Width = 80
            .Columns("Debit").ReadOnly = True
            .Columns("Debit").Visible = True
            .Columns("Debit").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Debit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Debit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("Credit", "Credit") 'Credit number
            .Columns("Credit").HeaderText = "Credit"
            .Columns("Credit").Width = 80
            .Columns("Credit").ReadOnly = True
            .Columns("Credit").Visible = True
            .Columns("Credit").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Credit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Credit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("District", "District") 'District number
            .Columns("District").HeaderText = "Dist"
            .Columns("District").Width = 38
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("Description", "Description") 'Description
            .Columns("Description").HeaderText = "Description"
            .Columns("Description").Width = 250
            .Columns("Description").ReadOnly = True
            .Columns("Description").Visible = True
            .Columns("Description").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Description").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft


        End With

        'load settings from file
        LoadGridSettings(grdMain, True, True, False, "frmMergeGrid")

    End Sub

#End Region

    Private Sub SetupIcons()
        'set up the images for the buttons
        Me.mnuSave.ToolTipText = "Save"
        Me.mnuSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap

        Me.mnuExit.ToolTipText = "Close [F12]"
        Me.mnuExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        Me.mnuPrint.ToolTipText = "Print this Form [F11]"
        Me.mnuPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        Me.mnuGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap

        Me.mnuShowOffset.ToolTipText = "Show Offset"
        Me.mnuShowOffset.Image = GetTELTANORIcon("icoBOOK24").ToBitmap

        Me.tsbSave.ToolTipText = "Save [F9]"
        Me.tsbSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap

        Me.tsbExit.ToolTipText = "Close [F12]"
        Me.tsbExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        Me.tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        Me.tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        Me.tsbGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap

        Me.tsbShowOffset.ToolTipText = "Show Offset [F8]"
        Me.tsbShowOffset.Image = GetTELTANORIcon("icoBOOK24").ToBitmap


        'shows up in upper corners of form
        Me.Icon = GetTELTANORIcon("icoPAYROLL24")


    End Sub

End Class
