' Lets a user search transactions of chosen types in a district and fiscal year, tick rows in a
' grid, and send the ticked rows for approval, then shows a report of what the server returned.
' Search and approval both go through UpdateData. It packs the screen filters and any ticked rows
' into a fixed-width request and sends it over the shared GL socket. It then pumps messages until
' ProcessUpdateData or HandleTimeout clears the shared IsProcessing flag. Returned rows collect in
' _UpdateRecords, which PerformSearch and SaveData copy into the grid by the column index
' constants and CreateUpdateReport prints. Approve is enabled only after a search returned rows,
' and each approval clears that state, so a new search must come before the next approval.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Public Class frmApprovalMaint

    ''' <summary>
    ''' Stored by the Mode property. EnableDisableFields, which the setter calls, does not read it;
    ''' its only other use here is being passed to the status strip setup on load.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE  'Form Type to perform
    ''' <summary>
    ''' Checked in FormClosing to offer a save before the form closes; the code here only ever sets
    ''' it to False.
    ''' </summary>
    Private _IsDirty As Boolean = False
    Private _LN As LinkNode
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Raised only while the form clears and loads its dropdowns during Load, then lowered again.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Source table for the three transaction-type combos. It holds one blank row plus one row per
    ''' approval right the user has. The second and third combos get copies of it.
    ''' </summary>
    Private _dtTransType As New DataTable
    Private _MySocket As TELTANORSocketProxy
    Private _DBErrorMessage As String = ""
    Private _DBErrorSuccess As Boolean = True
    ''' <summary>
    ''' Index of the last record stored in _UpdateRecords; -1 means none yet. ProcessUpdateData
    ''' increments it once per parsed record across all record batches of one request.
    ''' </summary>
    Private _NumOfRecsReturned As Integer = -1
    ''' <summary>
    ''' Request built by the latest UpdateData call. CreateUpdateReport reads it again afterwards to
    ''' print the filter headings.
    ''' </summary>
    Private _UpdateParms As UpdateParms
    ''' <summary>
    ''' Records returned by the latest request, or Nothing when none arrived. UpdateData resets it
    ''' before each send, and ProcessUpdateData grows it one element at a time.
    ''' </summary>
    Private _UpdateRecords() As ReturnUpdateData
    ''' <summary>
    ''' True only after a search returned at least one record. EnableDisableFields uses it to enable
    ''' Approve, and a successful approval sets it back to False.
    ''' </summary>
    Private _DataValidated As Boolean = False
    Private WithEvents inpMain As New TELTANORSystem.TELTANORInstaPrint
    ''' <summary>
    ''' Re-entry guard for the Approve handlers. SaveData waits inside UpdateData with
    ''' Application.DoEvents, so a second click could otherwise start a second approval during the
    ''' wait.
    ''' </summary>
    Private _SavedClicked As Boolean = False

#Region "Private Structures and Enumerations"

    ''' <summary>
    ''' Enumeration that indicates whether are UpdateData is validating the screen or actually Updating the database
    ''' </summary>
    ''' <remarks></remarks>
    Enum UpdateMode
        Validate
        Update
    End Enum

    ''' <summary>
    ''' Request record for the server command. UpdateData fills it from the screen and ticked grid
    ''' rows, and ToString turns it into the fixed-width text that is sent.
    ''' </summary>
    Class UpdateParms
        Public District As String
        Public FiscalYear As String
        Public TransactionType1 As String
        Public TransactionType2 As String
        Public TransactionType3 As String
        Public TransactionNumber As String
        Public TransactionFromDate As Date
        Public TransactionToDate As Date
        Public DateEnteredFrom As Date
        Public DateEnteredTo As Date
        Public TransactionFrom As String
        Public TransactionTo As String
        Public TransToUpdate() As TransUpdateFormat
        Public Mode As UpdateMode
        ''' <summary>
        ''' Builds a 1577-character space-filled record. The Mid statement overwrites fixed
        ''' positions in place and never changes the string's length, so each field is cut to its
        ''' width. District goes in 1-3 and the fiscal year in 4-7. The three type codes go in 8-13,
        ''' and the validate-only filters in 14-71. Position 72 is the update flag, 73-74 the row
        ''' count, and 15-character rows start at 93. Any exception, such as a field left Nothing,
        ''' is swallowed, and the string built so far is returned with the rest left blank.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim strTemp As String = ""
            Try
                strTemp = strTemp.PadRight(1577, " ")
                ' Zero-pads on the left, so a district of "7" becomes "007".
                Mid(strTemp, 1, 3) = District.PadLeft(3, "0")
                Mid(strTemp, 4, 4) = FiscalYear
                Mid(strTemp, 8, 2) = TransactionType1.PadRight(2)
                Mid(strTemp, 10, 2) = TransactionType2.PadRight(2)
                Mid(strTemp, 12, 2) = TransactionType3.PadRight(2)
                ' Search filters are written only when validating. In Update mode positions 14-71
                ' stay blank, and the server gets only the type codes plus the explicit list of
                ' ticked rows.
                If Mode = UpdateMode.Validate Then
                    ' A blank field leaves its positions as spaces rather than zeros. For example,
                    ' "123" is sent as "000123", and an empty box sends six spaces.
                    If TransactionNumber.Trim <> "" Then Mid(strTemp, 14, 6) = TransactionNumber.PadLeft(6, "0")
                    If Not isZeroDate(TransactionFromDate) Then Mid(strTemp, 20, 10) = TransactionFromDate.ToString("MM/dd/yyyy")
                    If Not isZeroDate(TransactionToDate) Then Mid(strTemp, 30, 10) = TransactionToDate.ToString("MM/dd/yyyy")
                    If Not isZeroDate(DateEnteredFrom) Then Mid(strTemp, 40, 10) = DateEnteredFrom.ToString("MM/dd/yyyy")
                    If Not isZeroDate(DateEnteredTo) Then Mid(strTemp, 50, 10) = DateEnteredTo.ToString("MM/dd/yyyy")
                    If TransactionFrom.Trim <> "" Then Mid(strTemp, 60, 6) = TransactionFrom.PadLeft(6, "0")
                    If TransactionTo.Trim <> "" Then Mid(strTemp, 66, 6) = TransactionTo.PadLeft(6, "0")
                End If
                ' The "Y" at position 72 is the only difference in the header between an approval
                ' request and a search.
                If Mode = UpdateMode.Update Then Mid(strTemp, 72, 1) = "Y"
                ' Each row takes 15 characters from position 93 onward. The buffer length leaves
                ' room for (1577 - 92) / 15 = 99 rows, and the count is written as two digits, so
                ' 3 rows give "03".
                If Not IsNothing(TransToUpdate) Then
                    Dim intNumRows As Integer = 0
                    Dim intStartPosition As Integer = 93
                    For intCounter = 0 To UBound(TransToUpdate)
                        intNumRows += 1
                        Mid(strTemp, intStartPosition, 15) = TransToUpdate(intCounter).ToString
                        intStartPosition += 15
                    Next
                    Mid(strTemp, 73, 2) = intNumRows.ToString.PadLeft(2, "0")
                End If
            Catch ex As Exception
            End Try
            Return strTemp
        End Function
    End Class

    ''' <summary>
    ''' Identifies one ticked grid row for approval. Its ToString yields exactly the 15 characters
    ''' that UpdateParms.ToString places in each row slot.
    ''' </summary>
    Class TransUpdateFormat
        Public District As String
        Public FiscalYear As String
        Public TransferCode As String
        Public TransferNumber As String
        ''' <summary>
        ''' Lays out district in 1-3, fiscal year in 4-7, transfer code in 8-9 and number in 10-15.
        ''' For example, district "7" and number "45" become "007" and "000045". As in UpdateParms,
        ''' an exception leaves the rest of the 15 spaces blank.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim strTemp As String = ""
            Try
                strTemp = strTemp.PadRight(15, " ")
                Mid(strTemp, 1, 3) = District.PadLeft(3, "0")
                Mid(strTemp, 4, 4) = FiscalYear
                Mid(strTemp, 8, 2) = TransferCode.PadRight(2)
                Mid(strTemp, 10, 6) = TransferNumber.PadLeft(6, "0")
            Catch ex As Exception
            End Try
            Return strTemp
        End Function
    End Class

    ''' <summary>
    ''' One record parsed by ProcessUpdateData from a server reply. All fields are kept as the raw
    ''' fixed-width text, and display code trims them.
    ''' </summary>
    Class ReturnUpdateData
        Public District As String
        Public FiscalYear As String
        Public TransferNumber As String
        Public TransferType As String
        Public DateEntered As String
        Public TransferDate As String
        Public Description As String
        Public AuditID As String
        Public ApprovalDate As String
        Public ApprovalID As String
        Public ApprovalMessage As String
    End Class

#End Region

#Region "General Subroutines and Functions"

    ''' <summary>
    ''' Setting the mode calls EnableDisableFields right away, so it must not be set before
    ''' InitializeComponent has created the menu and toolbar items it touches.
    ''' </summary>
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)
            'Guide to enabling/disabling fields:
            '_Mode  DataEntry DataModify  DataError  DataView  DataDelete from TELTANORDataForm.dll
            '   M          Y          Y          Y                N          N
            '   E          Y          Y          Y                N          N
            '   B          Y          Y          Y                N          N
            '  DE          N          Y          N                N        Y/N

            _Mode = Value
            EnableDisableFields()
        End Set
        Get
            Return _Mode
        End Get
    End Property

    ''' <summary>
    ''' Column indexes for grdMain. They must match the order in which FormatMainGrid adds columns,
    ''' Checkbox at 0 through Message at 11. Letting users reorder columns changes only the display
    ''' order, not these indexes.
    ''' </summary>
    Private Const GChkBx As Integer = 0
    Private Const GDist As Integer = 1
    Private Const GFY As Integer = 2
    Private Const GTranNo As Integer = 3
    Private Const GTranType As Integer = 4
    Private Const GDateEnt As Integer = 5
    Private Const GTranDate As Integer = 6
    Private Const GDesc As Integer = 7
    Private Const GAuditID As Integer = 8
    Private Const GAppDate As Integer = 9
    Private Const GAppID As Integer = 10
    Private Const GAppMess As Integer = 11

#End Region

#Region "Form Loads and Close"

    Public Sub New(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE, ByVal pLN As LinkNode)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Assigned after InitializeComponent because the Mode setter enables and disables controls
        ' that must already exist.
        Me.Mode = mode
        _LN = pLN
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Any key press or mouse movement over the form clears the status text left by an earlier
    ''' action.
    ''' </summary>
    Private Sub frmApprovalMaint_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmApprovalMaint_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' FormatMainGrid must run before any search fills rows, because PerformSearch and SaveData
    ''' address cells by column index. The dropdowns are loaded after ClearForm so their default
    ''' selections are not wiped.
    ''' </summary>
    Private Sub frmApprovalMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupIcons()
        LoadSettings()
        FormatMainGrid()
        setupFormCaption()

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Normal, Mode)
        _IsDirty = False
        _InitialLoad = True
        Call ClearForm(Me)
        LoadDropdowns()
        _InitialLoad = False
        ' Runs last so the Approve buttons reflect the freshly loaded state: disabled, because no
        ' search has run yet.
        EnableDisableFields() 'new guidelines 03/04/2011
    End Sub

    ''' <summary>
    ''' Cancel keeps the form open. Yes tries SaveData and keeps the form open if it fails. No
    ''' closes without saving. Form and grid settings are saved only when the close goes ahead.
    ''' </summary>
    Private Sub frmApprovalMaint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _IsDirty Then
            Dim response As DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If response = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            If response = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        SaveSettings()
    End Sub

    ''' <summary>
    ''' Builds the twelve grid columns in code in index order. Only the checkbox column is editable,
    ''' so the only thing a user can change is which rows are ticked.
    ''' </summary>
    Private Sub FormatMainGrid()

        With Me.grdMain
            .Editable = True
            .ReadOnly = False
            .RowHeadersWidth = 25
            .AllowUserToOrderColumns = True
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            'Add Column1
            Dim ColOne As New DataGridViewCheckBoxColumn()
            .Columns.Add(ColOne)
            .Columns(0).Name = "Checkbox"
            .Columns(0).HeaderText = ""
            .Columns("Checkbox").Width = 25
            .Columns("Checkbox").ReadOnly = False
            .Columns("Checkbox").Visible = True
            .Columns("Checkbox").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            '---------------
            .Columns.Add("Dist", "Dist")
            .Columns("Dist").HeaderText = "Dist"
            .Columns("Dist").Width = 30
            .Columns("Dist").ReadOnly = True
            .Columns("Dist").Visible = True
            .Columns("Dist").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Dist").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("FY", "FY")
            .Columns("FY").HeaderText = "FY"
            .Columns("FY").Width = 35
            .Columns("FY").ReadOnly = True
            .Columns("FY").Visible = True
            .Columns("FY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("FY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("TranNo", "TranNo")
            .Columns("TranNo").HeaderText = "Tran No"
            .Columns("TranNo").Width = 45
            .Columns("TranNo").ReadOnly = True
            .Columns("TranNo").Visible = True
            .Columns("TranNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("TranNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("Type", "Type")
            .Columns("Type").HeaderText = "Type"
            .Columns("Type").Width = 35
            .Columns("Type").ReadOnly = True
            .Columns("Type").Visible = True
            .Columns("Type").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Type").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("DateEnt", "DateEnt")
            .Columns("DateEnt").HeaderText = "Entered"
            .Columns("DateEnt").Width = 65
            .Columns("DateEnt").ReadOnly = True
            .Columns("DateEnt").Visible = True
            .Columns("DateEnt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("DateEnt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("TranDate", "TranDate")
            .Columns("TranDate").HeaderText = "Date"
            .Columns("TranDate").Width = 65
            .Columns("TranDate").ReadOnly = True
            .Columns("TranDate").Visible = True
            .Columns("TranDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("TranDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("Desc", "Desc")
            .Columns("Desc").HeaderText = "Desc"
            .Columns("Desc").Width = 197
            .Columns("Desc").ReadOnly = True
            .Columns("Desc").Visible = True
            .Columns("Desc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Desc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("AuditID", "AuditID")
            .Columns("AuditID").HeaderText = "Audit ID"
            .Columns("AuditID").Width = 40
            .Columns("AuditID").ReadOnly = True
            .Columns("AuditID").Visible = True
            .Columns("AuditID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AuditID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("AppDate", "AppDate")
            .Columns("AppDate").HeaderText = "App Date"
            .Columns("AppDate").Width = 65
            .Columns("AppDate").ReadOnly = True
            .Columns("AppDate").Visible = True
            .Columns("AppDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AppDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("AppID", "AppID")
            .Columns("AppID").HeaderText = "App ID"
            .Columns("AppID").Width = 40
            .Columns("AppID").ReadOnly = True
            .Columns("AppID").Visible = True
            .Columns("AppID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AppID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            '---------------
            .Columns.Add("Message", "Message")
            .Columns("Message").HeaderText = "Message"
            .Columns("Message").Width = 197
            .Columns("Message").ReadOnly = True
            .Columns("Message").Visible = True
            .Columns("Message").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Message").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With

        ' Runs after the columns exist so saved widths and order can be applied to them. Its name
        ' key must match the one SaveSettings writes.
        LoadGridSettings(Me.grdMain, True, True, False, "frmApprovalMaintGrid")

    End Sub

    ''' <summary>
    ''' Shows a printable fixed-pitch text report of the last approval. It uses _UpdateParms for the
    ''' headings and _UpdateRecords for the body, and SaveData calls it only after a successful
    ''' update. Any exception while building lines is swallowed, and the report is still shown with
    ''' whatever lines were added.
    ''' </summary>
    Private Sub CreateUpdateReport()
        ' When no save folder was set, falls back to a temp folder under the user data path.
        If inpMain.FileSaveLocation Is Nothing OrElse inpMain.FileSaveLocation.Trim = "" Then inpMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        inpMain.SetDefaultFontSize = New Font("Courier New", 10)
        inpMain.SetFormWidth = 1150
        inpMain.ClearText()
        ' Set default page settings.
        Dim DefSettings As New PageSettings()
        DefSettings.Margins = New Margins(50, 50, 100, 100)
        inpMain.SetDefaultPageSettings = DefSettings

        Try
            Dim txtLine1 As String = ""
            txtLine1 = "APPROVAL TRANSACTIONS"
            Dim txtLine2 As String = "AUTOMATED APPROVAL      Transaction Types: "
            If _UpdateParms.TransactionType1.Trim <> "" Then txtLine2 = txtLine2 & _UpdateParms.TransactionType1 & " "
            If _UpdateParms.TransactionType2.Trim <> "" Then txtLine2 = txtLine2 & _UpdateParms.TransactionType2 & " "
            If _UpdateParms.TransactionType3.Trim <> "" Then txtLine2 = txtLine2 & _UpdateParms.TransactionType3 & " "
            If _UpdateParms.TransactionNumber.Trim <> "" Then txtLine2 = txtLine2 & "     Transaction Number: " & _UpdateParms.TransactionNumber.PadLeft(6, "0")
            Dim txtLine3 As String = ""
            ' Each date range is printed only when its start date is not a zero date. The end date
            ' is printed as it is even when it is itself a zero date.
            If Not isZeroDate(_UpdateParms.TransactionFromDate) Then
                txtLine3 &= "DATE: "
                txtLine3 &= _UpdateParms.TransactionFromDate.ToString("MM/dd/yyyy")
                txtLine3 &= "-"
                txtLine3 &= _UpdateParms.TransactionToDate.ToString("MM/dd/yyyy")
                txtLine3 &= "      "
            End If
            If Not isZeroDate(_UpdateParms.DateEnteredFrom) Then
                txtLine3 &= "DATE ENTERED: "
                txtLine3 &= _UpdateParms.DateEnteredFrom.ToString("MM/dd/yyyy")
                txtLine3 &= "-"
                txtLine3 &= _UpdateParms.DateEnteredTo.ToString("MM/dd/yyyy")
                txtLine3 &= "      "
            End If
            If _UpdateParms.TransactionFrom.Trim <> "" Then
                txtLine3 &= "NUMBER RANGE: "
                txtLine3 &= _UpdateParms.TransactionFrom.PadLeft(6, "0")
                txtLine3 &= "-"
                txtLine3 &= _UpdateParms.TransactionTo.PadLeft(6, "0")
            End If
            txtLine3 = txtLine3.Trim
            Dim txtLine4 As String = "DATE"
            txtLine4 = txtLine4.PadLeft(25, " ")
            Dim txtLine5 As String = "NUMBER     DATE      ENTERED   DESCRIPTION                      MESSAGE"
            Dim txtLine6 As String = ""
            txtLine6 = txtLine6.PadRight(132, "-")
            Dim intLength As Integer
            Dim intWidth As Integer = 132
            Dim intLeft As Integer
            intLength = txtLine1.Length
            ' Centres text on a 132-column line. For example, the 21-character title gives (132 -
            ' 21) / 2 = 55.5, which Math.Round (banker's rounding) turns into 56 leading spaces.
            intLeft = Math.Round((intWidth - intLength) / 2, 0)
            txtLine1 = "".PadRight(intLeft, " ") & txtLine1
            inpMain.AddLine(txtLine1, 0)
            intLength = txtLine2.Length
            intLeft = Math.Round((intWidth - intLength) / 2, 0)
            txtLine2 = "".PadRight(intLeft, " ") & txtLine2
            inpMain.AddLine(txtLine2, 0)
            If _UpdateParms.TransactionNumber.Trim = "" Then
                intLength = txtLine3.Length
                intLeft = Math.Round((intWidth - intLength) / 2, 0)
                txtLine3 = "".PadRight(intLeft, " ") & txtLine3
                inpMain.AddLine(txtLine3, 0)
            End If
            inpMain.AddLine("", 0)
            inpMain.AddLine(txtLine4, 0)
            inpMain.AddLine(txtLine5, 0)
            inpMain.AddLine(txtLine6, 0)
            ' When the approval returned no records, the report says so instead of printing rows.
            If IsNothing(_UpdateRecords) Then
                inpMain.AddLine("", 0)
                inpMain.AddLine("NO RECORDS FOUND", 0)
                Exit Try
            End If
            Dim strTransType As String = ""
            For i = 0 To UBound(_UpdateRecords)
                ' A type heading is written whenever a record's type differs from the previous
                ' record's. Records of one type therefore appear under a single heading only if
                ' the server returns them grouped together.
                If _UpdateRecords(i).TransferType <> strTransType Then
                    inpMain.AddLine("", 0)
                    If _UpdateRecords(i).TransferType = "JE" Then inpMain.AddLine("JE - Journals", 0)
                    If _UpdateRecords(i).TransferType = "DC" Then inpMain.AddLine("DC - Cash Deposits", 0)
                    If _UpdateRecords(i).TransferType = "TF" Then inpMain.AddLine("TF - Cash Transfers", 0)
                    If _UpdateRecords(i).TransferType = "BT" Then inpMain.AddLine("BT - Budget Transfers", 0)
                    If _UpdateRecords(i).TransferType = "TV" Then inpMain.AddLine("TV - Transfer Vouchers", 0)
                    If _UpdateRecords(i).TransferType = UserSecurityManager.USERSEC_PG02xx.CrossFundCode Then inpMain.AddLine(UserSecurityManager.USERSEC_PG02xx.CrossFundCode & " - Payroll Transfer (Cross Fund)", 0)
                    If _UpdateRecords(i).TransferType = UserSecurityManager.USERSEC_PG02xx.SingleFundCode Then inpMain.AddLine(UserSecurityManager.USERSEC_PG02xx.SingleFundCode & " - Payroll Transfer (Single Fund)", 0)
                    inpMain.AddLine("", 0)
                    strTransType = _UpdateRecords(i).TransferType
                End If
                ' Row fields are joined with fixed spacing and are not trimmed, so their fixed
                ' widths from the reply keep the columns lined up under the headings.
                Dim tmpString As String = ""
                With _UpdateRecords(i)
                    tmpString &= .TransferNumber
                    tmpString &= "  "
                    tmpString &= .TransferDate
                    tmpString &= "  "
                    tmpString &= .DateEntered
                    tmpString &= " "
                    tmpString &= .Description
                    tmpString &= "   User ID: "
                    tmpString &= .AuditID
                    tmpString &= "   "
                    tmpString &= .ApprovalDate
                    tmpString &= "   "
                    tmpString &= .ApprovalID
                    tmpString &= "  "
                    tmpString &= .ApprovalMessage
                    inpMain.AddLine(tmpString, 0)
                End With
            Next
        Catch ex As Exception
        End Try
        ' Show the report.
        inpMain.ShowInstaPrint(False)

    End Sub

    ''' <summary>
    ''' Fills the district combo and the three type combos. Each type combo offers a blank entry
    ''' plus only the types the user's security lets them approve.
    ''' </summary>
    Private Sub LoadDropdowns()

        Me.cboDistrict.DataSource = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
        Me.cboDistrict.DisplayMember = "Display"
        Me.cboDistrict.ValueMember = "No"
        ' Starts on the current district. EnableDisableFields later locks the combo for users
        ' without multi-district access.
        Me.cboDistrict.SelectedValue = MainForm.CurrentDistrict

        ' Builds the table once. Its blank first row lets a type combo be left empty, and
        ' UpdateData then sends spaces for that type.
        With _dtTransType
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim dr As DataRow
            dr = .NewRow
            dr.Item("Key") = " "
            dr.Item("Description") = " "
            .Rows.Add(dr)
            If UserSecurityManager.USERSEC_ATUPDT.CanApproveJournal Then
                dr = .NewRow
                dr.Item("Key") = "JE"
                dr.Item("Description") = "JE - Journals"
                .Rows.Add(dr)
            End If
            If UserSecurityManager.USERSEC_ATUPDT.CanApproveCashDep Then
                dr = .NewRow
                dr.Item("Key") = "DC"
                dr.Item("Description") = "DC - Cash Deposits"
                .Rows.Add(dr)
            End If
            If UserSecurityManager.USERSEC_ATUPDT.CanApproveCashTrans Then
                dr = .NewRow
                dr.Item("Key") = "TF"
                dr.Item("Description") = "TF - Cash Transfers"
                .Rows.Add(dr)
            End If
            If UserSecurityManager.USERSEC_ATUPDT.CanApproveBudgetTrans Then
                dr = .NewRow
                dr.Item("Key") = "BT"
                dr.Item("Description") = "BT - Budget Transfers"
                .Rows.Add(dr)
            End If
            If UserSecurityManager.USERSEC_ATUPDT.CanApproveTransVouchers Then
                dr = .NewRow
                dr.Item("Key") = "TV"
                dr.Item("Description") = "TV - Transfer Vouchers"
                .Rows.Add(dr)
            End If
            If UserSecurityManager.USERSEC_ATUPDT.CanApprovePayrollCrossFund Then
                dr = .NewRow
                dr.Item("Key") = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
                dr.Item("Description") = UserSecurityManager.USERSEC_PG02xx.CrossFundCode & " - Payroll Transfer (Cross Fund)"
                .Rows.Add(dr)
            End If
            If UserSecurityManager.USERSEC_ATUPDT.CanApprovePayrollSingleFund Then
                dr = .NewRow
                dr.Item("Key") = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
                dr.Item("Description") = UserSecurityManager.USERSEC_PG02xx.SingleFundCode & " - Payroll Transfer (Single Fund)"
                .Rows.Add(dr)
            End If
        End With
        Dim strSortProp = "Description"
        Dim strSortOrder = " ASC"
        Dim strSortFormat = "{0} {1}"
        ' The format gives "Description  ASC". A sort error is ignored, and the table then keeps
        ' the order the rows were added in.
        Try
            ' sort the data set using the custom sort
            _dtTransType.DefaultView.Sort = String.Format(strSortFormat, strSortProp, strSortOrder)
        Catch ex As Exception
        End Try
        ' populate combo
        With Me.cboTransType1
            .Clear()
            .DataSource = _dtTransType
            .ValueMember = "Key"
            .DisplayMember = "Description"
            Try
                ' The defaults are the single-fund payroll code in the first combo and the
                ' cross-fund code in the second. Errors are ignored, which covers a user whose
                ' rights did not add that code to the table.
                .SelectedValue = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
            Catch ex As Exception
            End Try
        End With
        ' Each later combo binds its own copy, because combos bound to the same table on one form
        ' share a currency manager and would all move together.
        Dim JJ As DataTable = _dtTransType.Copy
        Try
            ' sort the data set using the custom sort
            JJ.DefaultView.Sort = String.Format(strSortFormat, strSortProp, strSortOrder)
        Catch ex As Exception

        End Try
        With Me.cboTransType2
            .Clear()
            .DataSource = JJ
            .ValueMember = "Key"
            .DisplayMember = "Description"
            Try
                .SelectedValue = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
            Catch ex As Exception
            End Try
        End With
        Dim KK As DataTable = _dtTransType.Copy
        Try
            ' sort the data set using the custom sort
            KK.DefaultView.Sort = String.Format(strSortFormat, strSortProp, strSortOrder)
        Catch ex As Exception

        End Try
        With Me.cboTransType3
            .Clear()
            .DataSource = KK
            .ValueMember = "Key"
            .DisplayMember = "Description"
            Try
                .SelectedValue = " "
            Catch ex As Exception
            End Try
        End With

    End Sub

#End Region

#Region "Toolbar and Menu Controls and Functions"

    ''' <summary>
    ''' Ticks or clears every row's checkbox, then refreshes button state. A cell error stops the
    ''' loop part way but is ignored.
    ''' </summary>
    Private Sub tsbSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelectAll.Click
        Try
            Me.grdMain.ClearSelection()
            For i = 0 To Me.grdMain.RowCount - 1
                grdMain.SetCellValue(GChkBx, i, True)
            Next
        Catch ex As Exception
        End Try
        EnableDisableFields()
    End Sub

    Private Sub tsbClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClearAll.Click
        Try
            Me.grdMain.ClearSelection()
            For i = 0 To Me.grdMain.RowCount - 1
                grdMain.SetCellValue(GChkBx, i, False)
            Next
        Catch ex As Exception
        End Try
        EnableDisableFields()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click, mnuSearch.Click
        PerformSearch()
    End Sub

    ''' <summary>
    ''' Handles both Approve buttons. A second click that arrives while SaveData is still waiting is
    ''' dropped.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApprove.Click, tsbApprove.Click
        If Not _SavedClicked Then
            _SavedClicked = True
            SaveData()
            _SavedClicked = False
        End If

    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click, tsbExit.Click
        Me.Close()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, tsbPrintScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Runs a validate-mode request and rebuilds the grid from the records it returned. On failure
    ''' the error is shown, but the grid is still rebuilt from any records that arrived before it.
    ''' </summary>
    Private Sub PerformSearch()
        If Not UpdateData(UpdateMode.Validate) Then
            MsgBox(_DBErrorMessage, , "Payroll Transfers")
        End If
        Me.grdMain.Rows.Clear()
        ' Approval is enabled only when this search produced at least one record.
        _DataValidated = False
        If Not IsNothing(_UpdateRecords) Then
            _DataValidated = True
            For i = 0 To UBound(_UpdateRecords)
                ' Rows are added only for indexes 0 to 97, so at most 98 rows can be ticked. That
                ' stays within the 99 rows an approval request can carry and its two-digit row
                ' count.
                If i = 98 Then
                    MsgBox("Only the first 98 records can be displayed to be approved.", , "Payroll Transfers")
                    Exit For
                End If
                ' The grid was just cleared, so the new row's index equals the record index i.
                grdMain.AddRow()
                grdMain.SetCellValue(GChkBx, i, False)      ' checkbox
                grdMain.SetCellValue(GDist, i, _UpdateRecords(i).District.Trim)     ' district
                grdMain.SetCellValue(GFY, i, _UpdateRecords(i).FiscalYear.Trim)     ' fiscal year
                grdMain.SetCellValue(GTranNo, i, _UpdateRecords(i).TransferNumber.Trim)     ' transfer number
                grdMain.SetCellValue(GTranType, i, _UpdateRecords(i).TransferType.Trim)     ' transfer type
                grdMain.SetCellValue(GDateEnt, i, _UpdateRecords(i).DateEntered.Trim)       ' date entered
                grdMain.SetCellValue(GTranDate, i, _UpdateRecords(i).TransferDate.Trim)     ' transfer date
                grdMain.SetCellValue(GDesc, i, _UpdateRecords(i).Description.Trim)     ' trans description
                grdMain.SetCellValue(GAuditID, i, _UpdateRecords(i).AuditID.Trim)       ' audit ID
                grdMain.SetCellValue(GAppDate, i, _UpdateRecords(i).ApprovalDate.Trim) ' approved date
                grdMain.SetCellValue(GAppID, i, _UpdateRecords(i).ApprovalID.Trim)    ' approved id
                grdMain.SetCellValue(GAppMess, i, _UpdateRecords(i).ApprovalMessage.Trim) ' approved message
            Next
        End If

        EnableDisableFields()

    End Sub

#End Region

#Region " UpdateData and AR Routies"

    ''' <summary>
    ''' Sends the ticked rows as an Update request. On success it replaces the grid with the
    ''' returned records, with no 98-row limit here, and shows the report. It returns False after
    ''' showing the error, so FormClosing keeps the form open.
    ''' </summary>
    Private Function SaveData() As Boolean
        Try
            ' Commits a checkbox edit still in progress, so the last tick is seen when UpdateData
            ' reads the grid.
            Me.grdMain.EndEdit()
        Catch ex As Exception
        End Try
        If Not UpdateData(UpdateMode.Update) Then
            MsgBox(_DBErrorMessage, , "Payroll Transfers")
            Return False
        Else
            ' Clearing this disables Approve, so the user must search again before approving more.
            _DataValidated = False
            Me.grdMain.ClearGrid()
            If Not IsNothing(_UpdateRecords) Then
                For i = 0 To UBound(_UpdateRecords)
                    grdMain.AddRow()
                    grdMain.SetCellValue(GChkBx, i, False)      ' checkbox
                    grdMain.SetCellValue(GDist, i, _UpdateRecords(i).District.Trim)     ' district
                    grdMain.SetCellValue(GFY, i, _UpdateRecords(i).FiscalYear.Trim)     ' fiscal year
                    grdMain.SetCellValue(GTranNo, i, _UpdateRecords(i).TransferNumber.Trim)     ' transfer number
                    grdMain.SetCellValue(GTranType, i, _UpdateRecords(i).TransferType.Trim)     ' transfer type
                    grdMain.SetCellValue(GDateEnt, i, _UpdateRecords(i).DateEntered.Trim)       ' date entered
                    grdMain.SetCellValue(GTranDate, i, _UpdateRecords(i).TransferDate.Trim)     ' transfer date
                    grdMain.SetCellValue(GDesc, i, _UpdateRecords(i).Description.Trim)     ' trans description
                    grdMain.SetCellValue(GAuditID, i, _UpdateRecords(i).AuditID.Trim)       ' audit ID
                    grdMain.SetCellValue(GAppDate, i, _UpdateRecords(i).ApprovalDate.Trim) ' approved date
                    grdMain.SetCellValue(GAppID, i, _UpdateRecords(i).ApprovalID.Trim)    ' approved id
                    grdMain.SetCellValue(GAppMess, i, _UpdateRecords(i).ApprovalMessage.Trim) ' approved message
                Next
            End If

            EnableDisableFields()

            CreateUpdateReport()

            Return True
        End If

    End Function

    ''' <summary>
    ''' Re-run after every action that changes the grid or search state. Approve requires a
    ''' successful search. The read-only check comes last so a global flag of "R" always disables
    ''' it, whatever the search state.
    ''' </summary>
    Private Sub EnableDisableFields()
        If Not UserSecurityManager.USERSEC_ATUPDT.HasMultiDistAccess Then
            Me.cboDistrict.Editable = False
        End If

        If _DataValidated Then
            mnuApprove.Enabled = True
            tsbApprove.Enabled = True
        Else
            mnuApprove.Enabled = False
            tsbApprove.Enabled = False
        End If

        If GlobalSecurityFlag = "R" Then
            mnuApprove.Enabled = False
            tsbApprove.Enabled = False
        End If

    End Sub

#End Region

#Region "Load and Save of Settings"

    Private Sub LoadSettings()
        LoadFormSettings(Me, 919, 717, "")
    End Sub

    ''' <summary>
    ''' The grid key must match the one FormatMainGrid passes to LoadGridSettings, so saved layouts
    ''' are read back.
    ''' </summary>
    Private Sub SaveSettings()
        SaveFormSettings(Me, "")
        SaveGridSettings(Me.grdMain, True, True, True, "frmApprovalMaintGrid")
    End Sub

#End Region

#Region "Miscellaneous Subroutines and Functions"

    ''' <summary>
    ''' Sets up form caption
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setupFormCaption()
        ' The caption is set only when a current district exists. If the district lookup throws, a
        ' caption built from the user's district number is used instead.
        If MainForm.CurrentDistrict.Trim <> "" Then
            Try
                Dim ldist = DistrictRecord.DisplayDistrict(MainForm.CurrentDistrict, MainForm.CurrentYear)
                CoreRoutines.SetupFormCaption(Me, _LN.Text, ldist, "TELTANOR/OASIS")
            Catch ex As Exception
                CoreRoutines.SetupFormCaption(Me, _LN.Text, TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End If

    End Sub

    Private Sub SetupIcons()
        Me.mnuApprove.ToolTipText = "Approve"
        Me.mnuApprove.Image = TELTANORGlobal.GetTELTANORIcon("icoCHECK24").ToBitmap
        Me.mnuExit.ToolTipText = "Close"
        Me.mnuExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        Me.mnuPrint.ToolTipText = "Print this Form [F11]"
        Me.mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.mnuSearch.ToolTipText = "Search"
        Me.mnuSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        Me.tsbApprove.ToolTipText = "Approve [F9]"
        Me.tsbApprove.Image = TELTANORGlobal.GetTELTANORIcon("icoCHECK24").ToBitmap
        Me.tsbExit.ToolTipText = "Close [F12]"
        Me.tsbExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbSearch.ToolTipText = "Search [F3]"
        Me.tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        Me.tsbSelectAll.Image = TELTANORGlobal.GetTELTANORIcon("icoCHECK24").ToBitmap
        Me.tsbClearAll.Image = TELTANORGlobal.GetTELTANORIcon("icoREFRESH24").ToBitmap
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub

#End Region

#Region " Update/Retrieve/Delete "

    ''' <summary>
    ''' Updates the DATABASE
    ''' </summary>
    ''' <returns>true or false comment</returns>
    ''' <remarks>comment</remarks>
    Friend Function UpdateData(ByVal pMode As UpdateMode) As Boolean

        ' Clears the previous result before anything else. A failure while building the request
        ' then leaves no stale records for PerformSearch or SaveData to show.
        _UpdateRecords = Nothing
        _DBErrorMessage = ""
        ' Starts as failure. Only a record batch or a completion status from ProcessUpdateData
        ' turns it to True.
        _DBErrorSuccess = False
        _NumOfRecsReturned = -1

        Try
            _UpdateParms = Nothing
            _UpdateParms = New UpdateParms
            With _UpdateParms
                ' Not wrapped like the type combos, so a district combo with no selection raises
                ' an error. The outer Catch returns False with that error's message.
                .District = Me.cboDistrict.SelectedValue.ToString
                .FiscalYear = getFullYear(MainForm.CurrentYear)
                Try
                    ' A type combo with no selected value gives Nothing, and ToString on it
                    ' throws. It is caught here and the type is sent as an empty string.
                    .TransactionType1 = Me.cboTransType1.SelectedValue.ToString
                Catch ex As Exception
                    .TransactionType1 = ""
                End Try
                Try
                    .TransactionType2 = Me.cboTransType2.SelectedValue.ToString
                Catch ex As Exception
                    .TransactionType2 = ""
                End Try
                Try
                    .TransactionType3 = Me.cboTransType3.SelectedValue.ToString
                Catch ex As Exception
                    .TransactionType3 = ""
                End Try
                .TransactionNumber = Me.txtTransNum.Text
                .TransactionFromDate = Me.dtpTranDateFrom.DateOnScreen
                .TransactionToDate = Me.dtpTranDateTo.DateOnScreen
                .DateEnteredFrom = Me.dtpDateEntFrom.DateOnScreen
                .DateEnteredTo = Me.dtpDateEntTo.DateOnScreen
                .TransactionFrom = Me.txtTransFrom.Text
                .TransactionTo = Me.txtTransTo.Text
                .Mode = pMode
                ' Only in Update mode are the ticked rows collected. intNumRecs starts at -1 so
                ' the first ticked row lands at index 0. The array grows by one with ReDim
                ' Preserve for each ticked row.
                If pMode = UpdateMode.Update Then
                    Dim intNumRecs As Integer = -1
                    For i = 0 To Me.grdMain.RowCount - 1
                        If grdMain.GetCellValue(GChkBx, i) Then
                            intNumRecs += 1
                            ReDim Preserve .TransToUpdate(intNumRecs)
                            .TransToUpdate(intNumRecs) = New TransUpdateFormat
                            Dim strTransDist As String = grdMain.GetCellValue(GDist, i)
                            .TransToUpdate(intNumRecs).District = strTransDist
                            Dim strTransFY As String = grdMain.GetCellValue(GFY, i)
                            .TransToUpdate(intNumRecs).FiscalYear = strTransFY
                            Dim strTransCode As String = grdMain.GetCellValue(GTranType, i)
                            .TransToUpdate(intNumRecs).TransferCode = strTransCode
                            Dim strTransNum As String = grdMain.GetCellValue(GTranNo, i)
                            .TransToUpdate(intNumRecs).TransferNumber = strTransNum
                        End If
                    Next
                    ' Still -1 means no row was ticked, so nothing is sent and SaveData shows this
                    ' message.
                    If intNumRecs = -1 Then
                        _DBErrorMessage = "There were no transactions selected to process."
                        Return False
                    End If
                End If
            End With
        Catch ex As Exception
            _DBErrorMessage = ex.Message
            Return False
        End Try

        ' IsProcessing is shared with other users of the socket, so this waits for any request
        ' already in flight to finish before claiming the flag.
        Do While IsProcessing
            Application.DoEvents()
        Loop
        IsProcessing = True
        _UpdateRecords = Nothing
        _NumOfRecsReturned = -1

        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        ' Removing before adding keeps exactly one subscription of each handler, even if an
        ' earlier call left them attached. Removing a handler that is not attached does nothing.
        RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateData
        RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateData
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout

        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' The request body is the fixed-width text from UpdateParms.ToString. ProcessUpdateData
        ' recognises replies by the same command and option codes.
        Dim CmdInfo As New TELTANORDataStructures.ServerCommandInfo(_MySocket.TaskInfo, "58", "01", "00", "N", _UpdateParms.ToString)
        With _MySocket
            .CommandInfo = CmdInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' Keeps the UI responsive until ProcessUpdateData ends the request with a final status, or
        ' HandleTimeout gives up. Both set IsProcessing to False.
        Do While IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateData
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        ' Reflects the last status seen. A timeout before any records or completion arrived leaves
        ' it False.
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Callback for all replies on the shared socket, so it acts only on replies to this form's
    ''' command and option. Status "01" keeps waiting. "02" carries records and keeps waiting for
    ''' more. "03" ends with success. Any other status ends with failure, with the reply text as the
    ''' error message.
    ''' </summary>
    Private Sub ProcessUpdateData(ByVal sender As System.Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "58" And MH.strOption = "01" Then
            Dim strLenRec As Integer = MH.strRec_Size
            Dim strNumRecs As Integer = MH.strNum_Recs
            Select Case MH.strStatus
                Case "01"
                    IsProcessing = True
                Case "02"
                    IsProcessing = True
                    ' A batch holds strNumRecs records of strRec_Size characters each, back to
                    ' back. With a size of 121 and 2 records, the first starts at position 1 and
                    ' the second at 122. Later batches append after the records already stored.
                    If strNumRecs > 0 Then
                        Dim intStart As Integer = 1
                        For intCount = 1 To strNumRecs
                            _NumOfRecsReturned += 1
                            ReDim Preserve _UpdateRecords(_NumOfRecsReturned)
                            _UpdateRecords(_NumOfRecsReturned) = New ReturnUpdateData
                            Dim strReturn As String = Mid(strInfo, intStart, strLenRec)
                            With _UpdateRecords(_NumOfRecsReturned)
                                ' Fixed reply layout: district 1-3, fiscal year 4-7, number 8-13,
                                ' type 14-15, entered 16-25, date 26-35, description 36-65, audit
                                ' ID 66-73, approval date 74-83, approval ID 84-91 and message
                                ' 92-121.
                                .District = Mid(strReturn, 1, 3)
                                .FiscalYear = Mid(strReturn, 4, 4)
                                .TransferNumber = Mid(strReturn, 8, 6)
                                .TransferType = Mid(strReturn, 14, 2)
                                .DateEntered = Mid(strReturn, 16, 10)
                                .TransferDate = Mid(strReturn, 26, 10)
                                .Description = Mid(strReturn, 36, 30)
                                .AuditID = Mid(strReturn, 66, 8)
                                .ApprovalDate = Mid(strReturn, 74, 10)
                                .ApprovalID = Mid(strReturn, 84, 8)
                                .ApprovalMessage = Mid(strReturn, 92, 30)
                            End With
                            ' Receiving any record counts as success, even though the request has
                            ' not finished yet.
                            _DBErrorSuccess = True
                            intStart = intStart + strLenRec
                        Next
                    End If
                Case "03"
                    _DBErrorSuccess = True
                    IsProcessing = False
                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If

    End Sub

    ''' <summary>
    ''' On a server timeout, detaches the reply handler so later replies are ignored. It then
    ''' releases the wait loop in UpdateData by clearing IsProcessing. UpdateData removes this
    ''' timeout handler itself once the loop ends.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateData
        Catch ex As Exception
        End Try
        IsProcessing = False
        Try
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
