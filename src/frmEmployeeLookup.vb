' Provides a dialog that looks up employees by SSN, external reference or last name, sends the
' query to an HR server through a socket callback, and lists the matches in a grid from which a
' warrant view can be opened. A search runs through doSearch, ValidateSearchSpec,
' ProcessSearchRequest and InvokeSearch, which builds an EMPLOYEE_SEARCH_SPEC, serialises it and
' hands it to Search. Search sends the request and pumps the message loop until
' ProcessEmployeeSearch or HandleTimeout clears _IsSearching and EntryPoint.IsProcessing; the
' reply is parsed into the shared _SearchResults array of EMP_DATA, sorted, and drawn by
' ShowSearchResults. Double-clicking a row opens frmViewWarrants with that row's SSN and relays
' its WarrantSelected event to this form's own subscribers. The Shared helpers convert the search
' enums to and from the one- and two-character codes of the fixed-width request layout.
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

Public Class frmEmployeeLookup
	' WE EVENTS
	Public Event WarrantSelected(ByVal Sender As Object, ByVal warrant As String)

	' VARIABLES
	Private _IsDirty As Boolean = False
	Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
	Private _InitialLoad As Boolean = False
	''' <summary>
	''' Set while a request is outstanding, and doSearch returns at once while it is True. This
	''' matters because Search pumps the message loop with Application.DoEvents, so a second Enter
	''' or toolbar click would otherwise start a nested search. It is cleared by
	''' ProcessEmployeeSearch, by HandleTimeout and by InvokeSearch once Search returns.
	''' </summary>
	Private _IsSearching As Boolean = False
	Private _FocusOnTxtName As Boolean
	''' <summary>
	''' When True, Search and ProcessEmployeeSearch skip their ShowProgress calls and Search sets
	''' HRSCB.SuppressStatus; the status text set through SetFormDisplayStatus in
	''' ProcessEmployeeSearch still appears. Being Friend, it can be set from elsewhere in the
	''' assembly before calling Search.
	''' </summary>
	Friend _SuppressProgressForEmpSearch As Boolean = False
	''' <summary>
	''' Holds the parsed reply of the latest search. Search sets it to Nothing before sending,
	''' ProcessEmployeeSearch fills it from the callback, and Search returns it. It stays Nothing
	''' when no records arrive or the server times out, which InvokeSearch reports as no match.
	''' </summary>
	Private _SearchResults() As EMP_DATA

	' CONSTANTS
	Private Const EMP_BUFFER_LENGTH As Integer = 297
	''' <summary>
	''' Tab page indexes, compared with tabSearch.SelectedIndex and passed to SelectTab, so they
	''' must follow the order of the tab pages in the designer. Everywhere in this form, any index
	''' other than TAB_SSN or TAB_NAME is handled as the external reference search.
	''' </summary>
	Private Const TAB_SSN As Integer = 0
	Private Const TAB_EXTREF As Integer = 1
	Private Const TAB_NAME As Integer = 2
	Private Const TAB_ID As Integer = 3

	Public Sub New()
		InitializeComponent()
		' Runs after InitializeComponent because it reads MaxLength and Font from the
		' designer-created text boxes.
		AutoSizeSearchTextBoxes()
	End Sub

	' EVENT HANDLERS

	' forms
	Private Sub frmEmployeeLookup_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Call SetFormDisplayStatus(Me, "")
	End Sub

	''' <summary>
	''' Handles MouseMove despite its name, so the status text is cleared whenever the pointer moves
	''' over the form itself.
	''' </summary>
	Private Sub frmEmployeeLookup_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
		Call SetFormDisplayStatus(Me, "")
	End Sub

	Private Sub frmEmployeeLookup_Load(sender As Object, e As EventArgs) Handles Me.Load
		SetupIcons()
		' Restores the saved form settings and grid layout; the grid key must match the one
		' SaveSettings writes when the form closes.
		LoadSettings()
		setupFormCaption()
		_SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
		_SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, 0, 0)

		_IsDirty = False
		_InitialLoad = True

		_InitialLoad = False
		EnableDisableFields()

	End Sub
	''' <summary>
	''' Saves form and grid layout under the same keys LoadSettings reads the next time the form
	''' opens.
	''' </summary>
	Private Sub frmEmployeeLookup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		ErrorProvider1.Clear()
		Call SaveSettings()
	End Sub
	' menu
	Private Sub mnuViewWarrants_Click(sender As Object, e As EventArgs) Handles mnuViewWarrants.Click
		ProcessData()
	End Sub
	' grid
	Private Sub grdResults_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) _
	Handles grdResults.CellDoubleClick
		' RowIndex is -1 for a double-click on the header, which is ignored. ProcessData reads the
		' current row from the grid itself rather than from e.
		If e.RowIndex <> -1 Then
			Call ProcessData()
		End If
	End Sub

	Private Sub tabSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabSearch.SelectedIndexChanged
		Try
			' Switching tabs empties the newly shown search box and gives it focus. Any index
			' other than SSN or name, TAB_EXTREF and TAB_ID included, lands on the external
			' reference box. Exceptions are discarded.
			If tabSearch.SelectedIndex = TAB_SSN Then
				With txtSSN
					.Clear()
					.Focus()
					If Not String.IsNullOrEmpty(.Text) Then
						.SelectAll()
					End If
				End With

			ElseIf tabSearch.SelectedIndex = TAB_NAME Then
				txtName.Clear()
				txtName.Focus()
				txtName.SelectAll()

			Else
				txtExtRef.Clear()
				txtExtRef.Focus()
				txtExtRef.SelectAll()
			End If

		Catch ex As Exception

		End Try

	End Sub

	Private Sub txtName_Enter(sender As Object, e As EventArgs) Handles txtName.Enter
		_FocusOnTxtName = True
	End Sub

	Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
		ErrorProvider1.Clear()
		' Enter starts a search from any of the three search boxes. ErrorProvider is cleared on
		' every key, so a validation icon disappears as soon as the user types.
		If e.KeyCode = Keys.Enter Then
			Call doSearch()
		End If

	End Sub

	Private Sub txtName_Leave(sender As Object, e As EventArgs) Handles txtName.Leave
		_FocusOnTxtName = False
	End Sub

	Private Sub txtExtRef_GotFocus(sender As Object, e As EventArgs) Handles txtExtRef.GotFocus
		Try
			txtExtRef.SelectAll()
		Catch
		End Try
	End Sub

	Private Sub txtExtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtExtRef.KeyDown
		ErrorProvider1.Clear()
		If e.KeyCode = Keys.Enter Then
			' Only this box marks Enter as handled in KeyDown; the shared KeyPress handler below
			' also discards the carriage return for this box and txtName.
			e.Handled = True
			Call doSearch()
		End If

	End Sub

	''' <summary>
	''' Despite its name, handles KeyPress for both txtName and txtExtRef, discarding the carriage
	''' return that Enter produces so it is not passed on to the text box after doSearch has run.
	''' </summary>
	Private Sub txtExtRef_KeyPress(sender As Object, e As KeyPressEventArgs) _
	Handles txtName.KeyPress, txtExtRef.KeyPress
		Try
			If e.KeyChar = ControlChars.Cr Then
				e.Handled = True
			End If
		Catch
		End Try
	End Sub

	Private Sub txtSSN_Enter(sender As Object, e As EventArgs) Handles txtSSN.Enter
		Try
			With txtSSN
				If Not String.IsNullOrEmpty(.Text) Then
					.SelectAll()
				End If
			End With
		Catch
		End Try
	End Sub

	Private Sub txtSSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSN.KeyDown
		ErrorProvider1.Clear()
		If e.KeyCode = Keys.Enter Then
			Call doSearch()
		End If
	End Sub

	''' <summary>
	''' Lets through only digits, '?' and control keys such as Backspace, and discards the carriage
	''' return as the other boxes do. '?' is the same character PadSSN uses to fill unknown
	''' positions. Pasted text does not go through KeyPress; PadSSN turns any non-numeric character
	''' into '?' regardless.
	''' </summary>
	Private Sub txtSSN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSSN.KeyPress

		Select Case e.KeyChar
			Case ControlChars.Cr
				e.Handled = True
			Case Else
				If Not Char.IsControl(e.KeyChar) Then
					If Not Char.IsDigit(e.KeyChar) Then
						If e.KeyChar <> "?"c Then
							e.Handled = True
						End If
					End If
				End If
		End Select

	End Sub
	''' <summary>
	''' Menu route to the SSN search. When SelectTab actually changes the tab it also raises
	''' SelectedIndexChanged, which clears and focuses the box too, so that work runs twice in that
	''' case. Unlike the tab handler, errors here are logged through TELTANORExceptionManager.
	''' </summary>
	Private Sub tsmSearchBySSN_Click(sender As Object, e As EventArgs) Handles tsmSearchBySSN.Click
		Try
			tabSearch.SelectTab(TAB_SSN)

			With txtSSN
				.Clear()
				.Focus()
				If Not String.IsNullOrEmpty(.Text) Then
					.SelectAll()
				End If
			End With
		Catch ex As Exception
			TELTANORExceptionManager.LogException(ex, True)

		End Try

	End Sub

	Private Sub tsmSearchByExternalRef_Click(sender As Object, e As EventArgs) _
	Handles tsmSearchByExternalRef.Click
		Try
			tabSearch.SelectTab(TAB_EXTREF)

			txtExtRef.Clear()
			txtExtRef.Focus()
			txtExtRef.SelectAll()
		Catch ex As Exception
			TELTANORExceptionManager.LogException(ex, True)

		End Try

	End Sub

	Private Sub tsmSearchByName_Click(sender As Object, e As EventArgs) Handles tsmSearchByName.Click
		Try
			tabSearch.SelectTab(TAB_NAME)

			txtName.Clear()
			txtName.Focus()
			txtName.SelectAll()

		Catch ex As Exception
			TELTANORExceptionManager.LogException(ex, True)
		End Try

	End Sub

	Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
		Call doSearch()
	End Sub

	''' <summary>
	''' Shared by the Exit menu item and the toolbar button. Closing raises FormClosing, which saves
	''' the form and grid settings.
	''' </summary>
	Private Sub tsbClose_Click(sender As Object, e As EventArgs) _
	Handles mnuExit.Click, tsbExit.Click
		Me.Close()
	End Sub

	Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) _
	Handles tsbPrintScreen.Click, mnuPrint.Click
		TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
	End Sub


	' FUNCTIONS
	Private Sub ProcessData()
		' Opens the warrant view for the grid's current row. Column 4's Tag holds the raw SSN
		' stored by ShowSearchResults, while its visible value may be masked, so the Tag is what
		' frmViewWarrants receives. A failed read, for example with no rows, leaves the empty
		' string and nothing opens.
		Dim selectedWarrant As String = ""
		Try
			selectedWarrant = grdResults.Item(4, grdResults.RowIndex).Tag
		Catch ex As Exception

		End Try

		If selectedWarrant.Trim <> "" Then
			Dim frm As New frmViewWarrants(selectedWarrant)
			' The handler is attached only for the life of the modal dialog and detached before
			' Dispose, so each opened dialog relays its selection through HandleWarrantSelected
			' only while it is shown.
			AddHandler frm.WarrantSelected, AddressOf HandleWarrantSelected

			Try
				' ShowDialog blocks until the dialog closes. Any exception from it is discarded,
				' so the handler is still removed and the dialog disposed.
				frm.ShowDialog(Me)
			Catch ex As Exception

			End Try

			RemoveHandler frm.WarrantSelected, AddressOf HandleWarrantSelected
			frm.Dispose()

		End If
	End Sub

	''' <summary>
	''' Relays the warrant chosen in frmViewWarrants as this form's own WarrantSelected event, with
	''' this form as the sender.
	''' </summary>
	Private Sub HandleWarrantSelected(ByVal Sender As Object, ByVal warrant As String)
		RaiseEvent WarrantSelected(Me, warrant)
		' Ends the dialog as Close does; Close is ignored while frmViewWarrants is still open.
		Me.DialogResult = DialogResult.Cancel
	End Sub

	''' <summary>
	''' Entry point for Enter in a search box and for the Search toolbar button. It returns at once
	''' while a search is outstanding. Otherwise it validates the active tab's box and searches by
	''' SSN, by name, or, for any other tab, by external reference.
	''' </summary>
	Private Sub doSearch()
		If _IsSearching Then Return

		If ValidateSearchSpec() Then
			Dim idx As Integer
			If tabSearch.SelectedIndex = TAB_SSN Then
				idx = TAB_SSN
				ProcessSearchRequest(idx)
			ElseIf tabSearch.SelectedIndex = TAB_NAME Then
				idx = TAB_NAME
				ProcessSearchRequest(idx)
			Else
				idx = TAB_EXTREF
				ProcessSearchRequest(idx)

			End If
		Else
			Exit Sub
		End If

	End Sub

	''' <summary>
	''' Returns False and puts an ErrorProvider icon on the active tab's box when its trimmed text
	''' is empty. In Visual Basic, comparing a String with Nothing through = is True for the empty
	''' string, so the first two checks act like the IsNullOrEmpty test used for SSN. Tabs other
	''' than the three checked pass. On success, all icons are cleared.
	''' </summary>
	Private Function ValidateSearchSpec() As Boolean

		If tabSearch.SelectedIndex = TAB_EXTREF Then
			Dim em As String = Nothing
			If Trim(txtExtRef.Text) = Nothing Then
				em = "Please type an External reference number to search"
				ErrorProvider1.SetError(txtExtRef, em)
				Return False
			End If
		ElseIf tabSearch.SelectedIndex = TAB_NAME Then
			If Trim(txtName.Text) = Nothing Then
				Dim em As String = Nothing
				em = "Please type a name to search"
				ErrorProvider1.SetError(txtName, em)
				Return False
			End If
		ElseIf tabSearch.SelectedIndex = TAB_SSN Then
			Dim em As String = Nothing
			If String.IsNullOrEmpty(Trim(txtSSN.Text)) Then
				em = "Please type a SSN to search"
				ErrorProvider1.SetError(txtSSN, em)
				Return False
			End If
		End If

		ErrorProvider1.Clear()
		Return True
	End Function

	''' <summary>
	''' For the chosen kind, sets the status text and opens the progress display, then calls
	''' InvokeSearch. The empty-text branch reports the problem, closes any progress display, resets
	''' the box and returns without searching.
	''' </summary>
	Private Sub ProcessSearchRequest(ByVal idx As Integer)
		Select Case idx
			Case TAB_SSN
				If String.IsNullOrEmpty(txtSSN.Text) Then
					MsgBox("Please enter a search string", MsgBoxStyle.Critical)
					Try
						CloseProgress()
					Catch ex As Exception

					End Try

					With txtSSN
						.Clear()
						.Focus()
					End With

					Exit Sub
				End If

				' DoEvents lets queued window messages, such as repaints, run before the status
				' text and progress display are updated.
				Application.DoEvents()
				SetFormDisplayStatus(Me, "Invoking search by SSN")
				ShowProgress(ApplicationFriendlyName, "Invoking search by SSN", 26, True, False, 0)

				Call InvokeSearch(idx)
			Case TAB_EXTREF
				If txtExtRef.Text = Nothing Then
					MsgBox("Please enter a search string", MsgBoxStyle.Critical)
					Try
						CloseProgress()
					Catch ex As Exception

					End Try

					txtExtRef.Clear()
					txtExtRef.Focus()
					txtExtRef.SelectAll()

					Exit Sub
				End If

				Application.DoEvents()
				SetFormDisplayStatus(Me, "Invoking search by External Reference Number")
				ShowProgress(ApplicationFriendlyName, "Invoking search by External Reference #", 26, True, False, 0)

				Call InvokeSearch(idx)
			Case TAB_NAME
				If txtName.Text = Nothing Then
					MsgBox("Please enter a search string", MsgBoxStyle.Critical)
					Try
						CloseProgress()
					Catch ex As Exception

					End Try

					txtName.Clear()
					txtName.Focus()
					txtName.SelectAll()

					Exit Sub
				End If

				Application.DoEvents()
				SetFormDisplayStatus(Me, "Invoking search by Last Name")
				ShowProgress(ApplicationFriendlyName, "Invoking search by Last Name", 26, True, False, 0)
				Call InvokeSearch(idx)
		End Select

	End Sub

	''' <summary>
	''' Builds the SSN search value. Each numeric character is kept, anything else becomes '?', and
	''' short input is padded on the right with '?' to nine positions. For example, '12?45' gives
	''' '12?45????'. Input longer than nine characters is not shortened here.
	''' </summary>
	Private Function PadSSN(ByVal ssn As String) As String

		Dim sb As New Text.StringBuilder

		For j As Integer = 0 To ssn.Length - 1
			If IsNumeric(ssn(j).ToString) Then
				sb.Append(ssn(j), 1)
			Else
				sb.Append(Space(1))
			End If
		Next j

		' During the loop a space stands in for each rejected character; this single replace turns
		' all of them, and any space typed, into '?'.
		sb.Replace(CChar(Space(1)), "?"c)

		If sb.Length < 9 Then
			sb.Append("?"c, 9 - sb.Length)
		End If

		Return sb.ToString

	End Function

	Public Function padExtRef(extRef As String) As String
		' ExtRef is right justified and zero-filled in case
		' shorter than six characters
		If String.IsNullOrEmpty(Trim(extRef)) Then
		Else
			' Trim removes the padding that InvokeSearch's PadLeft(6) added before the
			' fixed-length call, so the caller's '    42' is back to '42' here. Blank input is
			' returned unchanged.
			extRef = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(extRef), 6, "0"c, False)
		End If
		Return extRef
	End Function

	''' <summary>
	''' Builds the search spec from the active tab, runs Search synchronously, then fills the grid
	''' or reports no match. Every kind of search covers employees in the main form's current
	''' district and year. The Terminated check box widens the term filter from ActiveOnly to Both.
	''' Search returns the same array it stores in _SearchResults, so the test on the field below
	''' sees the reply.
	''' </summary>
	Private Sub InvokeSearch(ByVal TabIndex As Integer)

		Dim spec = New EMPLOYEE_SEARCH_SPEC
		With spec

			If TabIndex = TAB_SSN Then
				.District = EntryPoint.MainForm.CurrentDistrict
				.FiscalYear = EntryPoint.MainForm.CurrentYear
				.SearchCategory = EMP_SEARCH_CATEGORY.SearchBySSN
				.SearchCoverage = EMP_SEARCH_COVERAGE.Employees
				.SearchType = EMP_SEARCH_TYPE.Simple
				.TermFlag = CType(IIf(chkTerminated.Checked, EMP_TERM_FLAG.Both, EMP_TERM_FLAG.ActiveOnly),  _
				EMP_TERM_FLAG)
				' PadSSN yields nine positions; ToString later widens the value to the
				' 40-character field.
				.Value = PadSSN(txtSSN.Text)

			ElseIf TabIndex = TAB_EXTREF Then
				With spec
					.District = EntryPoint.MainForm.CurrentDistrict
					.FiscalYear = EntryPoint.MainForm.CurrentYear
					.SearchCategory = EMP_SEARCH_CATEGORY.SearchByExternalReference
					.SearchCoverage = EMP_SEARCH_COVERAGE.Employees
					.SearchType = EMP_SEARCH_TYPE.Simple
					.TermFlag = CType(IIf(chkTerminated.Checked, EMP_TERM_FLAG.Both, EMP_TERM_FLAG.ActiveOnly),  _
				EMP_TERM_FLAG)
					Dim extRef As String = Trim(txtExtRef.Text)
					' The padded reference is written back into the box, so the user sees the
					' exact value that was sent.
					.Value = padExtRef(extRef.PadLeft(6))
					txtExtRef.Text = .Value
				End With
			Else
				.District = EntryPoint.MainForm.CurrentDistrict
				.FiscalYear = EntryPoint.MainForm.CurrentYear
				.SearchCategory = EMP_SEARCH_CATEGORY.SearchByLastName
				.SearchCoverage = EMP_SEARCH_COVERAGE.Employees
				.SearchType = EMP_SEARCH_TYPE.Simple
				.TermFlag = CType(IIf(chkTerminated.Checked, EMP_TERM_FLAG.Both, EMP_TERM_FLAG.ActiveOnly),  _
				EMP_TERM_FLAG)
				' PadRight(40) matches the 40-character value field of the request, which ToString
				' passes through GetFixedLengthString at the same width.
				.Value = txtName.Text.PadRight(40)
			End If
		End With

		' Set here as well as in Search, so doSearch refuses re-entry from the start. It is
		' cleared again once Search returns, after a timeout as well.
		_IsSearching = True
		Dim searchResults() As EMP_DATA = Search(spec)
		Dim resultsCount As Integer

		If Not searchResults Is Nothing Then
			resultsCount = searchResults.Length
		End If

		_IsSearching = False

		' Nothing here means the reply held no records or the server timed out.
		If Not _SearchResults Is Nothing Then

			Try
				grdResults.Rows.Clear()
			Catch ex As Exception

			End Try

			Application.DoEvents()
			ShowProgress(ApplicationFriendlyName, "Received records. Preparing to display..", 86, True, False, 0)

			SetFormDisplayStatus(Me, "Preparing SearchResults Panel..")
			Call ShowSearchResults(_SearchResults)

			Try
				grdResults.SortByColumn(0, SortOrder.None)
			Catch ex As Exception

			End Try

			' Selects the first row and moves focus to the grid, so the top match is the current
			' row for View Warrants and a double-click.
			grdResults(0, 0).OwningRow.Selected = True
			grdResults.Focus()
		Else
			Try
				grdResults.Rows.Clear()
			Catch ex As Exception

			End Try
			Try
				CloseProgress()
			Catch
			End Try

			' Shown both for an empty reply and for a timeout. The 'Server timed out' status set
			' by HandleTimeout is replaced by 'No records found' here.
			MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation)
			SetFormDisplayStatus(Me, "No records found")
		End If

	End Sub

	''' <summary>
	''' Fills the grid with one row per EMP_DATA in pE. RowCount is set first and cells are then
	''' written by column index 0 to 12, so the designer's column order must match these indexes.
	''' Each row's Tag holds its EMP_DATA, and column 4's Tag holds the raw SSN used by ProcessData.
	''' isImporting changes only the closing status text.
	''' </summary>
	Private Sub ShowSearchResults(ByVal pE() As EMP_DATA, Optional isImporting As Boolean = False)
		With grdResults
			.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
			.Rows.Clear()
			' Byte11 of the user's security record chooses the identifier column. 'L' or 'R' show
			' the external reference, 'B' shows a blank, and a digit or any other value shows the
			' SSN, masked or in full. The header set here must agree with EnforceUserSecForGrid,
			' which applies the same cases to each row.
			Dim ByteValue As String = UserSecurityManager.USERSEC_GETEMX.Byte11
			' display either the ssn or ext ref depending
			' on the security

			Select Case ByteValue
				Case "L", "R"
					.Columns(4).HeaderText = "External Ref"
				Case "B"
					.Columns(4).HeaderText = "SSN/Ext Ref"
				Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
					.Columns(4).HeaderText = "SSN"
				Case Else
					.Columns(4).HeaderText = "SSN"
			End Select

			' pE needs at least one element, because row 0 is selected after the loop.
			.RowCount = UBound(pE) + 1

			For i As Integer = LBound(pE) To UBound(pE)
				.Item(0, i).Value = pE(i).getDisplayNameForGrid
				' The gender column shows the first letter of the GENDERINFO name, so MALE gives
				' 'M' and SEE_TITLE gives 'S'; UNKNOWN's 'U' is shown as '-'.
				Dim g As String = pE(i).Gender.ToString.Substring(0, 1)

				If g = "U" Then
					g = "-"
				End If
				.Item(5, i).Value = g
				' Column 1 shows the H name fields as 'last, first middle' only when HLName is not
				' blank. Column 0 already merges both sets of names through getDisplayNameForGrid.
				If String.IsNullOrEmpty(Trim(pE(i).HLName)) Then
					.Item(1, i).Value = Nothing
				Else

					.Item(1, i).Value =
				Trim(pE(i).HLName) & ", " & Trim(pE(i).HFName) & Space(1) & Trim(pE(i).HMName)
				End If
				.Item(2, i).Value = Trim(pE(i).PName)
				.Item(3, i).Value = pE(i).District
				.Item(4, i).Tag = pE(i).SSN
				.Item(4, i).Value = pE(i).EnforceUserSecForGrid
				.Item(6, i).Value = pE(i).EmpType
				.Item(7, i).Value = pE(i).WorkLocation
				.Item(8, i).Value = pE(i).BargainingUnit
				.Item(9, i).Value = pE(i).ReportCode
				.Item(10, i).Value = pE(i).LeaveGroup
				' A termination date is shown only when TermFlag is 'Y' in either case. A missing
				' flag or any other flag leaves column 11 empty.
				If Not pE(i).TermFlag Is Nothing Then
					If UCase(pE(i).TermFlag) = "Y" Then
						.Item(11, i).Value = getMMDDYYYYDateFromDate(pE(i).TermDate)
					Else
						.Item(11, i).Value = Nothing
					End If
				Else
					.Item(11, i).Value = Nothing
				End If
				.Item(12, i).Value = pE(i).GetTrimmedWorkPhoneNumber
				.Rows(i).Tag = pE(i)
			Next i

			.Select()
			.Rows(0).Selected = True
		End With

		If Not isImporting Then
			SetFormDisplayStatus(Me, "Search complete. " & (UBound(pE) + 1).ToString & " record(s) found.")
		Else
			SetFormDisplayStatus(Me, "Import complete. " & (UBound(pE) + 1).ToString & " record(s) imported.")
		End If
		' Closes the progress display that the search opened. This runs for imports as well.
		TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
		grdResults.GoToRow(0)
	End Sub

	''' <summary>
	''' Sends one employee search and blocks until it ends, returning the parsed records or Nothing.
	''' The request is the spec serialised with forServerCall True. Before the command goes out, the
	''' callback object is switched to caching and emptied, so records from an earlier call are not
	''' read back. Two DoEvents loops follow: the first ends when ProcessEmployeeSearch or
	''' HandleTimeout clears _IsSearching, and the second holds while the reply is still being
	''' parsed under EntryPoint.IsProcessing.
	''' </summary>
	Protected Friend Function Search(ByVal Spec As EMPLOYEE_SEARCH_SPEC) As EMP_DATA()
		Dim Request As String = Spec.ToString(True)
		With EntryPoint.HRSocketProxy

			EntryPoint.HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
			EntryPoint.HRSCB.ResetRecords()
			EntryPoint.HRSCB.SuppressStatus = _SuppressProgressForEmpSearch

			If Not _SuppressProgressForEmpSearch Then
				SetFormDisplayStatus(Me, "Registering Callback Delegate..")
				ShowProgress(ApplicationFriendlyName, "Registering Callback Delegate", 36, True, False, 0)
			End If
			' These handlers are added on every search. ProcessEmployeeSearch removes both when a
			' reply arrives; HandleTimeout removes both.
			AddHandler EntryPoint.HRSCB.NotifyReceiveComplete, AddressOf ProcessEmployeeSearch
			AddHandler EntryPoint.HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

			_IsSearching = True
			If Not _SuppressProgressForEmpSearch Then
				SetFormDisplayStatus(Me, "Sending query to server..")
				ShowProgress(ApplicationFriendlyName, "Sending Query to server", 46, True, False, 0)
			End If
			' Cleared before sending, so a timeout or an empty reply returns Nothing rather than
			' the previous search's results.
			_SearchResults = Nothing

			.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRELSX", "GENERAL")
			.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(.TaskInfo, "02",
				"01", "00", "N", Request))

			If Not _SuppressProgressForEmpSearch Then
				ShowProgress(ApplicationFriendlyName, "Query sent to server. Waiting for reply..", 49, True, False, 0)
				SetFormDisplayStatus(Me, "Query sent to server. Waiting for reply..")
			End If

			' DoEvents keeps the form responsive and lets the socket callbacks run while waiting.
			' Neither loop has a time limit of its own; the wait ends only through
			' ProcessEmployeeSearch or HandleTimeout.
			Do While _IsSearching
				Application.DoEvents()
			Loop


			' ProcessEmployeeSearch sets IsProcessing True before clearing _IsSearching, and sets
			' it False when parsing ends. This loop therefore holds the return until
			' _SearchResults is complete.
			Do While EntryPoint.IsProcessing
				Application.DoEvents()
			Loop


		End With
		Return _SearchResults
	End Function

	''' <summary>
	''' Ends a search when the callback reports a server timeout. It detaches both handlers, so a
	''' late reply is not processed, and clears both flags, so the two waiting loops in Search exit
	''' with _SearchResults still Nothing.
	''' </summary>
	Private Sub HandleTimeout(ByVal sender As Object)
		' Stop monitoring for a response
		Try
			RemoveHandler EntryPoint.HRSCB.NotifyReceiveComplete, AddressOf ProcessEmployeeSearch
		Catch ex As Exception

		End Try

		Try
			RemoveHandler EntryPoint.HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
		Catch ex As Exception

		End Try

		_IsSearching = False
		EntryPoint.IsProcessing = False

		' Notify the user			
		SetFormDisplayStatus(Me, "Server timed out")
	End Sub


	''' <summary>
	''' Runs when the callback has received the reply. It first detaches both handlers, so a later
	''' timeout notice does not reach HandleTimeout. It then splits the cached text into records,
	''' builds one EMP_DATA per record into _SearchResults, and sorts the array through
	''' EMP_DATA.CompareTo. IsProcessing stays True across the parse, so Search does not return a
	''' partly filled array.
	''' </summary>
	Private Sub ProcessEmployeeSearch(ByVal sender As Object,
		ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String,
		ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

		' Stop monitoring for a response
		RemoveHandler EntryPoint.HRSCB.NotifyReceiveComplete, AddressOf ProcessEmployeeSearch
		RemoveHandler EntryPoint.HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
		EntryPoint.IsProcessing = True
		_IsSearching = False

		' An empty first slot means nothing was captured; _SearchResults then stays Nothing.
		' Otherwise the records are passed to SplitRecords together with EMP_BUFFER_LENGTH.
		Dim Records() As String = EntryPoint.HRSCB.Records

		' Have we captured any records?
		If Records(LBound(Records)) Is Nothing Then
			SetFormDisplayStatus(Me, "No records found")
			If Not _SuppressProgressForEmpSearch Then
				ShowProgress(ApplicationFriendlyName, "No records found", 56, True, False, 0)
			End If
			EntryPoint.IsProcessing = False

			Exit Sub
		End If

		' Split records into their respective tokens
		Dim Recs() As String = SplitRecords(Records, EMP_BUFFER_LENGTH)

		Application.DoEvents()
		SetFormDisplayStatus(Me, (UBound(Recs) + 1).ToString & " records received. Starting processing..")

		If Not _SuppressProgressForEmpSearch Then
			ShowProgress(ApplicationFriendlyName,
		(UBound(Recs) + 1).ToString & " records received. Processing records..", 56, True, False, 0)
		End If

		' The initial ReDim discards earlier contents. ReDim Preserve then grows the array by one
		' slot per record, so n records give indexes 0 to n-1.
		ReDim _SearchResults(0)

		For I As Integer = LBound(Recs) To UBound(Recs)
			ReDim Preserve _SearchResults(I)
			Application.DoEvents()
			SetFormDisplayStatus(Me,
		"Processing " & CStr(I + 1) & " of " & CStr(UBound(Recs) + 1) & " records")

			If Not _SuppressProgressForEmpSearch Then
				' The progress value is the share of records done. With 4 records it goes 25, 50,
				' 75, 100; with 3, CInt rounds 33.33 to 33.
				ShowProgress(ApplicationFriendlyName,
			"Processing " & CStr(I + 1) & " of " & CStr(UBound(Recs) + 1) & " records",
			CInt((I + 1) / (UBound(Recs) + 1) * 100), True, False, 0)
			End If

			' A record that fails to parse still leaves a constructed EMP_DATA in its slot,
			' because New runs before FromString. FromString also catches its own errors and keeps
			' the fields read so far.
			Try
				_SearchResults(I) = New EMP_DATA
				_SearchResults(I).FromString(Recs(I))
			Catch
			End Try

		Next

		' Sort the list of employees
		Array.Sort(_SearchResults)

		SetFormDisplayStatus(Me, "Completed processing. Returning to caller")
		If Not _SuppressProgressForEmpSearch Then
			ShowProgress(ApplicationFriendlyName, "Processing complete. Returning to caller..", 76, True, False, 0)
		End If

		' Releases the second wait loop in Search.
		EntryPoint.IsProcessing = False

	End Sub

	''' <summary>
	''' Sets the SSN and external reference boxes to the measured width of a run of zeros as long as
	''' each box's MaxLength, rounded up to whole pixels; a MaxLength of 9, for instance, measures
	''' nine zeros. Any failure leaves the designer widths.
	''' </summary>
	Private Sub AutoSizeSearchTextBoxes()
		Try
			Dim textLength As Integer = 0
			Dim dummyText As String = Nothing
			Dim pixelWidth As Integer = 0

			With txtSSN
				textLength = .MaxLength
				dummyText = New String("0"c, textLength)
				Using g As System.Drawing.Graphics = .CreateGraphics()
					pixelWidth = CInt(Math.Ceiling(g.MeasureString(dummyText, .Font).Width))
				End Using
				txtSSN.Width = pixelWidth
			End With
			With txtExtRef
				textLength = .MaxLength
				dummyText = New String("0"c, textLength)
				Using g As System.Drawing.Graphics = .CreateGraphics()
					pixelWidth = CInt(Math.Ceiling(g.MeasureString(dummyText, .Font).Width))
				End Using
				txtExtRef.Width = pixelWidth
			End With

		Catch ex As Exception

		End Try


	End Sub

	Private Sub EnableDisableFields()

	End Sub
	''' <summary>
	''' Restores the form settings and the grid layout under the key 'frmEmployeeLookupGrid', which
	''' SaveSettings writes. Changing the key in only one of the two places loses saved layouts.
	''' </summary>
	Private Sub LoadSettings()
		Call SaveCustomSettings.LoadFormSettings(Me, 692, 680, "")
		Dim mygrid = grdResults
		Call SaveCustomSettings.LoadGridSettings(mygrid, True, True, False, "frmEmployeeLookupGrid")
		grdResults = mygrid


	End Sub

	Private Sub SaveSettings()
		Call SaveCustomSettings.SaveFormSettings(Me, "")
		Dim mygrid = grdResults
		Call SaveCustomSettings.SaveGridSettings(mygrid, True, True, True, "frmEmployeeLookupGrid")
		grdResults = mygrid

	End Sub
	Private Sub setupFormCaption()
		Dim formCaption As String
		' With no current district, the caption stays as set in the designer. If the district
		' lookup throws, the caption shows TELTANORClass.UserDiNo followed by "NO NAME".
		If Not EntryPoint.MainForm.CurrentDistrict.Trim = "" Then
			Try
				formCaption = EntryPoint.DistrictRecord.DisplayDistrict(EntryPoint.MainForm.CurrentDistrict,
			EntryPoint.MainForm.CurrentYear)
				TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "Employee Lookup", formCaption, "TELTANOR/OASIS")
			Catch
				TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "Employee Lookup", TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
			End Try
		End If

	End Sub

	''' <summary>
	''' Menu items and toolbar buttons that share a Click handler get the same icon and tooltip
	''' text.
	''' </summary>
	Private Sub SetupIcons()
		mnuViewWarrants.Image = GetTELTANORIcon("icoViewReqn_24").ToBitmap
		mnuExit.ToolTipText = "Close [F12]"
		mnuExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
		mnuPrint.ToolTipText = "Print this Form [F11]"
		mnuPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
		tsbSearch.ToolTipText = "Search [F3]"
		tsbSearch.Image = GetTELTANORIcon("icoBINOCULR24").ToBitmap
		tsbExit.ToolTipText = "Close [F12]"
		tsbExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
		tsbPrintScreen.ToolTipText = "Print this Form [F11]"
		tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
		Me.Icon = GetTELTANORIcon("icoPAYROLL24")

	End Sub


	''' <summary>
	''' Wraps the area code, number and extension slices of an EMP_DATA record into a PHONEINFO. The
	''' values are stored as given, spaces included, and GetTrimmedWorkPhoneNumber later strips
	''' those spaces.
	''' </summary>
	Friend Shared Function StringToPhoneInfo(ByVal pAreaCode As String, ByVal pNumber As String,
		ByVal pExtension As String) As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.PHONEINFO
		Return New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.PHONEINFO With _
		{
			.Number = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.PHONENUMBER With _
			{
				.AreaCode = pAreaCode,
				.Number = pNumber,
				.Extension = pExtension
			}
		}
	End Function

	''' <summary>
	''' Maps the one-character search type code back to the enum, ignoring case: 'A' or 'a' gives
	''' Advanced, and null, empty or any other code gives Simple. SearchTypeToString's 'S' therefore
	''' round-trips.
	''' </summary>
	Friend Shared Function StringToSearchType(ByVal theSearchTypeString As String) As EMP_SEARCH_TYPE
		Dim result As EMP_SEARCH_TYPE

		If String.IsNullOrEmpty(theSearchTypeString) Then
			result = EMP_SEARCH_TYPE.Simple
		Else
			If UCase(theSearchTypeString) = "A" Then
				result = EMP_SEARCH_TYPE.Advanced
			Else
				result = EMP_SEARCH_TYPE.Simple
			End If
		End If

		Return result
	End Function

	''' <summary>
	''' Parses the two-character category code without regard to case; null, empty and unknown codes
	''' give SearchByLastName. 'SS' always yields SearchBySSN, so SearchByAlternateID, which
	''' SearchCategoryToString also writes as 'SS', does not survive a round trip.
	''' </summary>
	Friend Shared Function StringToSearchCategory(ByVal theString As String) As EMP_SEARCH_CATEGORY
		Dim result As EMP_SEARCH_CATEGORY = EMP_SEARCH_CATEGORY.SearchByLastName

		If String.IsNullOrEmpty(theString) Then
			result = EMP_SEARCH_CATEGORY.SearchByLastName
		Else
			If UCase(theString) = "ER" Then
				result = EMP_SEARCH_CATEGORY.SearchByExternalReference

			ElseIf UCase(theString) = "SS" Then
				result = EMP_SEARCH_CATEGORY.SearchBySSN
			ElseIf UCase(theString) = "NM" Then
				result = EMP_SEARCH_CATEGORY.SearchByLastName
			ElseIf UCase(theString) = "FN" Then
				result = EMP_SEARCH_CATEGORY.SearchByFirstName
			End If
		End If

		Return result
	End Function

	''' <summary>
	''' Matching is exact, so case and width matter, and it pairs with TermFlagToString. Any other
	''' input reaches End Function and returns the enum's default value, 0, which is ActiveOnly.
	''' </summary>
	Protected Friend Shared Function StringToTermFlag(ByVal TFS As String) As EMP_TERM_FLAG
		If TFS = Space(1) Then
			Return EMP_TERM_FLAG.ActiveOnly
		ElseIf TFS = "-" Then
			Return EMP_TERM_FLAG.Unspecified
		ElseIf TFS = "O" Then
			Return EMP_TERM_FLAG.TerminatedOnly
		ElseIf TFS = "I" Then
			Return EMP_TERM_FLAG.Both
		End If
	End Function

	''' <summary>
	''' Matching ignores case, so 'b' gives Both; unknown, null and empty codes fall back to
	''' Employees.
	''' </summary>
	Friend Shared Function StringToSearchCoverage(ByVal theString As String) As EMP_SEARCH_COVERAGE
		Dim result As EMP_SEARCH_COVERAGE = EMP_SEARCH_COVERAGE.Employees

		If String.IsNullOrEmpty(theString) Then
			result = EMP_SEARCH_COVERAGE.Employees
		Else
			If UCase(theString) = "A" Then
				result = EMP_SEARCH_COVERAGE.Applicants
			ElseIf UCase(theString) = "E" Then
				result = EMP_SEARCH_COVERAGE.Employees
			ElseIf UCase(theString) = "B" Then
				result = EMP_SEARCH_COVERAGE.Both
			End If
		End If

		Return result
	End Function


	''' <summary>
	''' Case-sensitive: lowercase letters and blanks give UNKNOWN. GenderInfoToString writes
	''' SEE_TITLE as 'S', and this function maps 'S' back to UNKNOWN.
	''' </summary>
	Friend Shared Function StringToGenderInfo(ByVal GI As String) As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations. _
GENDERINFO
		If GI = "M" Then
			Return TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.MALE
		ElseIf GI = "F" Then
			Return TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.FEMALE
		ElseIf GI = "X" Then
			Return TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.XFACTOR
		ElseIf GI = "N" Then
			Return TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.SEE_TITLE
		ElseIf GI = "B" Then
			Return TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.BOARD_POLICY
		ElseIf GI = "G" Then
			Return TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.GRAND_FATHERED
		Else

			Return TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.UNKNOWN
		End If

	End Function


	''' <summary>
	''' Every value except Advanced, out-of-range values included, becomes 'S'.
	''' </summary>
	Friend Shared Function SearchTypeToString(ByVal st As EMP_SEARCH_TYPE) As String
		If st = EMP_SEARCH_TYPE.Advanced Then
			Return "A"
		Else
			Return "S"
		End If

	End Function

	''' <summary>
	''' SSN and alternate ID searches are both sent as 'SS'. SearchByFirstName and any unlisted
	''' value become 'FN'.
	''' </summary>
	Friend Shared Function SearchCategoryToString(ByVal sc As EMP_SEARCH_CATEGORY) As String
		If sc = EMP_SEARCH_CATEGORY.SearchByExternalReference Then
			Return "ER"
		ElseIf sc = EMP_SEARCH_CATEGORY.SearchBySSN Then
			Return "SS"
		ElseIf sc = EMP_SEARCH_CATEGORY.SearchByAlternateID Then
			Return "SS"
		ElseIf sc = EMP_SEARCH_CATEGORY.SearchByLastName Then
			Return "NM"
		Else
			Return "FN"
		End If
	End Function

	''' <summary>
	''' Unspecified and any unlisted value become '-'. ToString(True) then sends that as a space,
	''' the same code as ActiveOnly.
	''' </summary>
	Protected Friend Shared Function TermFlagToString(ByVal TF As EMP_TERM_FLAG) As String
		If TF = EMP_TERM_FLAG.ActiveOnly Then
			Return Space(1)
		ElseIf TF = EMP_TERM_FLAG.TerminatedOnly Then
			Return "O"
		ElseIf TF = EMP_TERM_FLAG.Both Then
			Return "I"
		Else
			Return "-"
		End If
	End Function

	''' <summary>
	''' Every value other than Applicants or Employees, Both included, becomes 'B'.
	''' </summary>
	Friend Shared Function SearchCoverageToString(ByVal SC As EMP_SEARCH_COVERAGE) As String
		If SC = EMP_SEARCH_COVERAGE.Applicants Then
			Return "A"
		ElseIf SC = EMP_SEARCH_COVERAGE.Employees Then
			Return "E"
		Else
			Return "B"
		End If
	End Function

	''' <summary>
	''' Returns the first letter of the enum name, or a space for UNKNOWN. This depends on the
	''' names' first letters matching the codes that StringToGenderInfo reads.
	''' </summary>
	Friend Shared Function GenderInfoToString(ByVal GI As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO) As _
String
		Dim result As String = Space(1)

		If GI <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.UNKNOWN Then
			result = GI.ToString.Substring(0, 1)
		End If

		Return result
	End Function

	''' <summary>
	''' ActiveOnly is 0, so it is also the value of an unset field and the result of
	''' StringToTermFlag's fall-through.
	''' </summary>
	Protected Friend Enum EMP_TERM_FLAG As Integer
		ActiveOnly = 0
		TerminatedOnly = 1
		Both = 2
		Unspecified = 3
	End Enum

	Protected Friend Enum EMP_SEARCH_TYPE As Integer
		Simple = 0
		Advanced = 1
	End Enum

	Protected Friend Enum EMP_SEARCH_CATEGORY As Integer
		SearchByExternalReference = 0
		SearchBySSN = 1
		SearchByLastName = 2
		SearchByFirstName = 3
		SearchByAlternateID = 4
	End Enum

	Protected Friend Enum EMP_SEARCH_COVERAGE As Integer
		Applicants = 0
		Employees = 1
		Both = 2
	End Enum

	''' <summary>
	''' Holds every field of an employee search request and converts it to and from the fixed-width
	''' text sent to the server. A Simple search uses only the header fields up to FiscalYear. An
	''' Advanced search appends the remaining fields at fixed widths, filling BUFFERSIZE characters.
	''' </summary>
	Protected Friend Class EMPLOYEE_SEARCH_SPEC

		''' <summary>
		''' fromString accepts only strings of exactly this length. The advanced layout adds up to
		''' it: 49 header characters, then fields ending with the 5-character RFU at offset 535.
		''' This holds only when District and FiscalYear are two characters each, because ToString
		''' appends both without padding.
		''' </summary>
		Public Shared ReadOnly BUFFERSIZE As Integer = 540

		Public Sub New()
		End Sub

		Public SearchType As EMP_SEARCH_TYPE
		Public District As String
		Public SearchCategory As EMP_SEARCH_CATEGORY
		Public Value As String
		Public TermFlag As EMP_TERM_FLAG
		Public SearchCoverage As EMP_SEARCH_COVERAGE
		Public FiscalYear As String
		Public Gender As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO
		Public EmpType As String
		Public WorkLocation As String
		Public HireDateStart As String
		Public HireDateEnd As String
		Public RehireDateStart As String
		Public RehireDateEnd As String
		Public OrigDateStart As String
		Public OrigDateEnd As String
		Public BirthDateStart As String
		Public BirthDateEnd As String
		Public BirthDateMDStart As String
		Public BirthDateMDEnd As String
		Public LongBaseDateStart As String
		Public LongBaseDateEnd As String
		Public LongBaseDateMDStart As String
		Public LongBaseDateMDEnd As String
		Public AnniversaryBaseDateStart As String
		Public AnniversaryBaseDateEnd As String
		Public AnniversaryBaseDateMDStart As String
		Public AnniversaryBaseDateMDEnd As String
		Public TBExpirationDateStart As String
		Public TBExpirationDateEnd As String
		Public EvalDueDateStart As String
		Public EvalDueDateEnd As String
		Public SeniorityDateStart As String
		Public SeniorityDateEnd As String
		Public PSenirotyDateStart As String
		Public PSeniorityDateEnd As String
		Public MiscDateStart As String
		Public MiscDateEnd As String
		Public JobCode As String
		Public JobCategory As String
		Public PayLocation As String
		Public RetirementSystem As String
		Public PayCode As String
		Public ControlGroup As String
		Public ReportCode As String
		Public BargainingUnit As String
		Public FingerPrintDateStart As String
		Public FingerPrintDateEnd As String
		Public EthnicCode As String
		Public BankTRType As String
		Public EmplStreetAddress As String
		Public EmplCity As String
		Public EmplState As String
		Public EmplZip As String
		Public EmplHomeAreaCode As String
		Public EmplPhoneNumber As String
		Public EmplWorkAreaCode As String
		Public EmplWorkPhoneNumber As String
		Public EmplWorkExtension As String
		Public LastCheckDateStart As String
		Public LastCheckDateEnd As String
		Public TaxAuthorityStatusCode_1 As String
		Public TaxAuthorityExemptionStartCode_1 As String
		Public TaxAuthorityExemptionEndCode_1 As String
		Public taxAuthorityExemptionExempCode_1 As String
		Public TaxAuthorityStatusCode_2 As String
		Public TaxAuthorityExemptionStartCode_2 As String
		Public TaxAuthorityExemptionEndCode_2 As String
		Public taxAuthorityExemptionExempCode_2 As String
		Public TaxAuthorityStatusCode_3 As String
		Public TaxAuthorityExemptionStartCode_3 As String
		Public TaxAuthorityExemptionEndCode_3 As String
		Public taxAuthorityExemptionExempCode_3 As String
		Public TaxAuthorityStatusCode_4 As String
		Public TaxAuthorityExemptionStartCode_4 As String
		Public TaxAuthorityExemptionEndCode_4 As String
		Public taxAuthorityExemptionExempCode_4 As String
		Public TaxAuthorityStatusCode_5 As String
		Public TaxAuthorityExemptionStartCode_5 As String
		Public TaxAuthorityExemptionEndCode_5 As String
		Public taxAuthorityExemptionExempCode_5 As String
		Public LeaveGroup As String
		Public DistrictFilter As String
		Public TerminationDateStart As String
		Public TerminationDateEnd As String
		Public TerminationReasonCode As String
		Public BankABANumber As String
		Public EmpID As String
		Public RFU As String

		''' <summary>
		''' Parses a full advanced request. Null, empty or any other length leaves every field
		''' unchanged, so a 49-character simple request is not read back. Offsets are zero-based and
		''' follow the append order in ToString.
		''' </summary>
		Public Sub fromString(theString As String)
			If theString Is Nothing Then
				Exit Sub
			End If
			If String.IsNullOrEmpty(theString) Then
				Exit Sub
			End If
			If theString.Length <> BUFFERSIZE Then
				Exit Sub
			End If
			SearchType = frmEmployeeLookup.StringToSearchType(theString.Substring(0, 1))
			District = theString.Substring(1, 2)
			SearchCategory = frmEmployeeLookup.StringToSearchCategory(theString.Substring(3, 2))
			Value = theString.Substring(5, 40)
			TermFlag = frmEmployeeLookup.StringToTermFlag(theString.Substring(45, 1))
			SearchCoverage = frmEmployeeLookup.StringToSearchCoverage(theString.Substring(46, 1))
			FiscalYear = theString.Substring(47, 2)
			Gender = frmEmployeeLookup.StringToGenderInfo(theString.Substring(49, 1))
			EmpType = theString.Substring(50, 2)
			WorkLocation = theString.Substring(52, 4)
			HireDateStart = theString.Substring(56, 10)
			HireDateEnd = theString.Substring(66, 10)
			RehireDateStart = theString.Substring(76, 10)
			RehireDateEnd = theString.Substring(86, 10)
			OrigDateStart = theString.Substring(96, 10)
			OrigDateEnd = theString.Substring(106, 10)
			BirthDateStart = theString.Substring(116, 10)
			BirthDateEnd = theString.Substring(126, 10)
			BirthDateMDStart = theString.Substring(136, 5)
			BirthDateMDEnd = theString.Substring(141, 5)
			LongBaseDateStart = theString.Substring(146, 10)
			LongBaseDateEnd = theString.Substring(156, 10)
			LongBaseDateMDStart = theString.Substring(166, 5)
			LongBaseDateMDEnd = theString.Substring(171, 5)
			AnniversaryBaseDateStart = theString.Substring(176, 10)
			AnniversaryBaseDateEnd = theString.Substring(186, 10)
			AnniversaryBaseDateMDStart = theString.Substring(196, 5)
			AnniversaryBaseDateMDEnd = theString.Substring(201, 5)
			TBExpirationDateStart = theString.Substring(206, 10)
			TBExpirationDateEnd = theString.Substring(216, 10)
			EvalDueDateStart = theString.Substring(226, 10)
			EvalDueDateEnd = theString.Substring(236, 10)
			SeniorityDateStart = theString.Substring(246, 10)
			SeniorityDateEnd = theString.Substring(256, 10)
			PSenirotyDateStart = theString.Substring(266, 10)
			PSeniorityDateEnd = theString.Substring(276, 10)
			MiscDateStart = theString.Substring(286, 10)
			' MiscDateEnd ends at offset 305 and JobCode starts at 306. The offsets are contiguous
			' throughout, so changing one width shifts every later field here and in ToString.
			MiscDateEnd = theString.Substring(296, 10)
			JobCode = theString.Substring(306, 6)
			JobCategory = theString.Substring(312, 4)
			PayLocation = theString.Substring(316, 4)
			RetirementSystem = theString.Substring(320, 2)
			PayCode = theString.Substring(322, 2)
			ControlGroup = theString.Substring(324, 4)
			ReportCode = theString.Substring(328, 2)
			BargainingUnit = theString.Substring(330, 2)
			FingerPrintDateStart = theString.Substring(332, 10)
			FingerPrintDateEnd = theString.Substring(342, 10)
			EthnicCode = theString.Substring(352, 2)
			BankTRType = theString.Substring(354, 2)
			EmplStreetAddress = theString.Substring(356, 30)
			EmplCity = theString.Substring(386, 18)
			EmplState = theString.Substring(404, 2)
			EmplZip = theString.Substring(406, 10)
			EmplHomeAreaCode = theString.Substring(416, 3)
			EmplPhoneNumber = theString.Substring(419, 7)
			EmplWorkAreaCode = theString.Substring(426, 3)
			EmplWorkPhoneNumber = theString.Substring(429, 7)
			EmplWorkExtension = theString.Substring(436, 10)
			LastCheckDateStart = theString.Substring(446, 10)
			LastCheckDateEnd = theString.Substring(456, 10)
			TaxAuthorityStatusCode_1 = theString.Substring(466, 1)
			TaxAuthorityExemptionStartCode_1 = theString.Substring(467, 2)
			TaxAuthorityExemptionEndCode_1 = theString.Substring(469, 2)
			taxAuthorityExemptionExempCode_1 = theString.Substring(471, 1)
			TaxAuthorityStatusCode_2 = theString.Substring(472, 1)
			TaxAuthorityExemptionStartCode_2 = theString.Substring(473, 2)
			TaxAuthorityExemptionEndCode_2 = theString.Substring(475, 2)
			taxAuthorityExemptionExempCode_2 = theString.Substring(477, 1)
			TaxAuthorityStatusCode_3 = theString.Substring(478, 1)
			TaxAuthorityExemptionStartCode_3 = theString.Substring(479, 2)
			TaxAuthorityExemptionEndCode_3 = theString.Substring(481, 2)
			taxAuthorityExemptionExempCode_3 = theString.Substring(483, 1)
			TaxAuthorityStatusCode_4 = theString.Substring(484, 1)
			TaxAuthorityExemptionStartCode_4 = theString.Substring(485, 2)
			TaxAuthorityExemptionEndCode_4 = theString.Substring(487, 2)
			taxAuthorityExemptionExempCode_4 = theString.Substring(489, 1)
			TaxAuthorityStatusCode_5 = theString.Substring(490, 1)
			TaxAuthorityExemptionStartCode_5 = theString.Substring(491, 2)
			TaxAuthorityExemptionEndCode_5 = theString.Substring(493, 2)
			taxAuthorityExemptionExempCode_5 = theString.Substring(495, 1)
			LeaveGroup = theString.Substring(496, 2)
			DistrictFilter = theString.Substring(498, 1)
			TerminationDateStart = theString.Substring(499, 10)
			TerminationDateEnd = theString.Substring(509, 10)
			TerminationReasonCode = theString.Substring(519, 2)
			BankABANumber = theString.Substring(521, 10)
			EmpID = theString.Substring(531, 4)
			' RFU takes the rest of the string, which is five characters once the length check has
			' passed.
			RFU = theString.Substring(535)
		End Sub

		''' <summary>
		''' Serialises the spec. The header is type (1), District, category (2), Value fixed at 40
		''' characters with space fill, term flag (1), coverage (1) and FiscalYear; a Simple search
		''' stops there. For example, a Simple last-name search for 'Smith' with terminated staff
		''' included yields 'S', the district, 'NM', 'Smith' plus 35 spaces, 'I', 'E' and the year.
		''' </summary>
		Public Overloads Function ToString(ByVal forServerCall As Boolean) As String
			Dim sb As New Text.StringBuilder()
			With sb
				.Append(frmEmployeeLookup.SearchTypeToString(SearchType))
				Dim d As String = District
				If forServerCall Then
					' For a server call, a district of ' a' is sent as ' A'; other districts pass
					' unchanged.
					If d = " a" Then
						d = " A"
					End If
				End If
				.Append(d)
				.Append(frmEmployeeLookup.SearchCategoryToString(SearchCategory))
				.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Value, 40, CChar(Space(1)), True))
				Dim tf As String = TermFlagToString(TermFlag)
				If forServerCall Then
					' For a server call, Unspecified's '-' is sent as a space, the ActiveOnly
					' code.
					If tf = "-" Then
						tf = Space(1)
					End If
				End If
				.Append(tf)
				.Append(frmEmployeeLookup.SearchCoverageToString(SearchCoverage))
				.Append(FiscalYear)
				If SearchType = frmEmployeeLookup.EMP_SEARCH_TYPE.Simple Then
					Return sb.ToString
				End If

				' AT THIS POINT, ONLY ADVANCED SEARCH PARAMETERS CAN BE SPECIFIED
				With sb
					' Each advanced field is forced to its width with space fill, in the same
					' order and widths that fromString reads them.
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(frmEmployeeLookup.GenderInfoToString(Gender), 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmpType, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(WorkLocation, 4, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(HireDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(HireDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(RehireDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(RehireDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(OrigDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(OrigDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(BirthDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(BirthDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(BirthDateMDStart, 5, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(BirthDateMDEnd, 5, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(LongBaseDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(LongBaseDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(LongBaseDateMDStart, 5, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(LongBaseDateMDEnd, 5, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(AnniversaryBaseDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(AnniversaryBaseDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(AnniversaryBaseDateMDStart, 5, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(AnniversaryBaseDateMDEnd, 5, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TBExpirationDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TBExpirationDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EvalDueDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EvalDueDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(SeniorityDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(SeniorityDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(PSenirotyDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(PSeniorityDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(MiscDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(MiscDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(JobCode, 6, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(JobCategory, 4, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(PayLocation, 4, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(RetirementSystem, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(PayCode, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(ControlGroup, 4, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(ReportCode, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(BargainingUnit, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(FingerPrintDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(FingerPrintDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EthnicCode, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(BankTRType, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplStreetAddress, 30, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplCity, 18, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplState, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplZip, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplHomeAreaCode, 3, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplPhoneNumber, 7, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplWorkAreaCode, 3, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplWorkPhoneNumber, 7, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmplWorkExtension, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(LastCheckDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(LastCheckDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityStatusCode_1, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionStartCode_1, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionEndCode_1, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(taxAuthorityExemptionExempCode_1, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityStatusCode_2, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionStartCode_2, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionEndCode_2, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(taxAuthorityExemptionExempCode_2, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityStatusCode_3, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionStartCode_3, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionEndCode_3, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(taxAuthorityExemptionExempCode_3, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityStatusCode_4, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionStartCode_4, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionEndCode_4, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(taxAuthorityExemptionExempCode_4, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityStatusCode_5, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionStartCode_5, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TaxAuthorityExemptionEndCode_5, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(taxAuthorityExemptionExempCode_5, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(LeaveGroup, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(DistrictFilter, 1, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TerminationDateStart, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TerminationDateEnd, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TerminationReasonCode, 2, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(BankABANumber, 10, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(EmpID, 4, CChar(Space(1)), True))
					.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(RFU, 5, CChar(Space(1)), True))
				End With
				Return sb.ToString
			End With
		End Function
	End Class

	''' <summary>
	''' One employee row of a search reply. It is parsed from fixed positions and sorted by
	''' displayed name, and it has helpers that format it for the grid under the user's security
	''' setting.
	''' </summary>
	Public Class EMP_DATA
		Implements IComparable(Of EMP_DATA)

		Public Sub New()
		End Sub

		''' <summary>
		''' Positions are one-based for Mid, which returns a shorter or empty string past the end
		''' instead of failing. The TermDate slice instead uses Substring, which throws on a short
		''' record; the Catch then leaves TermDate and every later field unset. Positions from 286
		''' on are not read.
		''' </summary>
		Public Sub FromString(stringData As String)
			Try
				District = Mid(stringData, 1, 2)
				Filler = Mid(stringData, 3, 1)
				SSN = Mid(stringData, 4, 9)
				ExtRef = Mid(stringData, 13, 6)
				LName = Mid(stringData, 19, 30)
				FName = Mid(stringData, 49, 30)
				MName = Mid(stringData, 79, 30)
				PName = Mid(stringData, 109, 30)
				HLName = Mid(stringData, 139, 30)
				HFName = Mid(stringData, 169, 30)
				HMName = Mid(stringData, 199, 30)
				EmpType = Mid(stringData, 229, 2)
				TermFlag = Mid(stringData, 231, 1)
				' Substring is zero-based: index 231 is position 232, just after TermFlag, and the
				' eight characters end at position 239, just before TermReason at 240.
				TermDate = TELTANORSystem.TELTANORNetBase.CoreRoutines.DateFromYrMoDyStr(stringData.Substring(231, 8))
				TermReason = Mid(stringData, 240, 2)
				Gender = frmEmployeeLookup.StringToGenderInfo(Mid(stringData, 242, 1))
				WorkLocation = Mid(stringData, 243, 4)
				WorkPhone = frmEmployeeLookup.StringToPhoneInfo(Mid(stringData, 247, 3), Mid(stringData, 250, 7),
				Mid(stringData, 257, 10))
				BargainingUnit = Mid(stringData, 267, 2)
				ReportCode = Mid(stringData, 269, 2)
				LeaveGroup = Mid(stringData, 271, 2)
				SEIDFlag = Mid(stringData, 273, 1)
				SEID = Mid(stringData, 274, 10)
				OKToRehireFlag = Mid(stringData, 284, 1)
				OKToPayFlag = Mid(stringData, 285, 1)

			Catch ex As Exception

			End Try

		End Sub
		Public District As String
		Public Filler As Char
		''' <summary>
		''' The unmasked SSN. ShowSearchResults stores it in column 4's Tag for ProcessData, while
		''' the visible cell goes through EnforceUserSecForGrid.
		''' </summary>
		Public SSN As String
		Public ExtRef As String
		Public Title As String
		Public FName As String
		Public MName As String
		Public LName As String
		Public PName As String
		Public HFName As String
		Public HMName As String
		Public HLName As String
		Public EmpType As String
		Public TermFlag As String
		Public TermDate As Date
		Public TermReason As String
		Public Gender As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO
		Public WorkLocation As String
		Public WorkPhone As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.PHONEINFO
		Public BargainingUnit As String
		Public ReportCode As String
		Public LeaveGroup As String
		Public SEIDFlag As String
		Public SEID As String
		Public OKToRehireFlag As String
		Public OKToPayFlag As String
		Public RFU As String

		''' <summary>
		''' Orders rows by the 'Last, First M' text from getDisplayedName, using String.Compare,
		''' which is culture-sensitive and case-sensitive. Array.Sort in ProcessEmployeeSearch uses
		''' this order. other must not be Nothing.
		''' </summary>
		Public Function CompareTo(other As EMP_DATA) As Integer Implements IComparable(Of EMP_DATA).CompareTo
			Return String.Compare(getDisplayedName, other.getDisplayedName)
		End Function

		''' <summary>
		''' Builds 'LName, FName M' from the trimmed fields and adds the middle initial only when
		''' MName is not blank. For LName 'Smith', FName 'Ann' and MName 'Lee' it gives 'Smith, Ann
		''' L'.
		''' </summary>
		Private Function getDisplayedName() As String

			With New Text.StringBuilder()
				.Append(Trim(LName))
				.Append(",")
				.Append(Space(1))
				.Append(Trim(FName))
				If Not String.IsNullOrEmpty(Trim(MName)) Then
					.Append(Space(1))
					.Append(Trim(MName.Substring(0, 1)))
				End If
				Return .ToString
			End With

		End Function


		''' <summary>
		''' True when SSN holds any non-space character.
		''' </summary>
		Public ReadOnly Property IsValidEmployee() As Boolean
			Get
				Return Not String.IsNullOrEmpty(Trim(SSN))
			End Get
		End Property
		''' <summary>
		''' Text for grid column 0. Without H names it is 'Last, First Middle'. When HLName is set,
		''' it is the H names followed, on a new line, by the regular names in brackets. A preferred
		''' name adds another line in parentheses. A district other than the main form's current one
		''' is appended as ' (District)'.
		''' </summary>
		Public Function getDisplayNameForGrid() As String
			Dim result As String = Nothing

			If String.IsNullOrEmpty(Trim(HLName)) Then
				result = Trim(LName) & ", " & Trim(FName) & Space(1) & Trim(MName)
			Else
				result = Trim(HLName) & ", " & Trim(HFName) & Space(1) & Trim(HMName)
				result += vbCrLf & " [" & Trim(LName) & ", " & Trim(FName) & Space(1) & Trim(MName) & "]"
			End If

			If Not String.IsNullOrEmpty(Trim(PName)) Then
				result += vbCrLf & " (" & Trim(PName) & ")"
			End If

			If District <> EntryPoint.MainForm.CurrentDistrict Then
				result += " (" & District & ")"
			End If

			Return result
		End Function


		''' <summary>
		''' Returns the identifier for grid column 4 according to Byte11. 'L' or 'R' give ExtRef and
		''' 'B' gives eleven spaces. A digit n overwrites the first n characters of the SSN with
		''' zeros before FormatSSN, so with '5' only the last four characters keep their value. Any
		''' other value formats the full SSN.
		''' </summary>
		Friend Function EnforceUserSecForGrid() As String

			Dim empid As String = ""
			Dim MyByte As String = UserSecurityManager.USERSEC_GETEMX.Byte11
			Select Case MyByte
				Case "L", "R"
					empid = ExtRef

				Case "B"
					empid = Space(11)

				Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
					empid = SSN
					Dim maskLeft As Integer = CInt(UserSecurityManager.USERSEC_GETEMX.Byte11)
					Mid(empid, 1, maskLeft) = New String("0"c, maskLeft)
					empid = FormatSSN(empid)
				Case Else
					empid = FormatSSN(SSN)
			End Select

			Return empid
		End Function

		''' <summary>
		''' Returns the work phone's text with every space removed and one space put back before the
		''' first 'x', or Nothing when that text is blank. For example, 'a b x 9' becomes 'ab x9'.
		''' </summary>
		Friend Function GetTrimmedWorkPhoneNumber() As String
			Dim result As String
			Dim tmp As Text.StringBuilder

			If String.IsNullOrEmpty(Trim(WorkPhone.Number.ToString)) Then
				result = Nothing
			Else
				tmp = New Text.StringBuilder()

				For Each c As Char In WorkPhone.Number.ToString.ToCharArray
					If c <> CChar(Space(1)) Then
						tmp.Append(c, 1)
					End If
				Next

				If tmp.ToString.Contains("x") Then
					Dim x As Integer = tmp.ToString.IndexOf("x")
					Try
						tmp.Insert(x, Space(1), 1)
					Catch
					End Try

				End If

				result = tmp.ToString
			End If

			Return result
		End Function


	End Class

End Class
