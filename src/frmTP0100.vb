' Builds a fixed-width report request from the user's on-screen choices and submits it through
' RequestReport. ValidateData checks the inputs and then calls GetData, which fills a new
' TP0100RequestParms object. SaveData sends that object and shows the response in the status area.
' TP0100RequestParms.ToString lays the fields out at fixed positions behind a header. Districts
' are chosen in one of two ways, depending on DistrictAccess: a single-district combo box, or a
' pair of list boxes where districts are moved between an available list (lstFromDist) and a
' selected list (lstToDist). Presets store and restore every field under one key.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports LORRALIN.ReportLauncher

Public Class frmTP0100

#Region "Structures and classes"

    ''' <summary>
    ''' Holds one set of request values; the form reads it back through
    ''' IReportRequestParms.ToString, which produces the text that is sent.
    ''' </summary>
    Public Class TP0100RequestParms : Implements IReportRequestParms

        ''' <summary>
        ''' These initializers run every time an instance is created, so each new TP0100RequestParms
        ''' picks up the user's current district, year and site. PadLeft only adds leading zeros and
        ''' never shortens, so "5" becomes "05" while a longer value keeps its full length.
        ''' </summary>
        Private distNum As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Private year As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Private siteNum As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        ''' <summary>
        ''' The three header pieces are appended unchanged by ToString; only idBuf is padded, to 38
        ''' characters.
        ''' </summary>
        Private idBuf As String = "TP0100ST.!PJSCH.!PACT        "
        Private authBuf As String = "USERNAMEPASSWORDACCOUNT1PP"
        Private lenBuf As String = "0178"

        ''' <summary>
        ''' GetData fills these backing fields. ToString calls Trim, PadRight and Replace on the
        ''' string fields, so they must not be Nothing when ToString runs.
        ''' </summary>
        Private iDistricts As String
        Private iReportTitle As String
        Private iFromDate As Date
        Private iToDate As Date
        Private iFromDateEnt As Date
        Private iToDateEnt As Date
        Private iFromTransNo As String
        Private iToTransNo As String
        Private iTransCode As String
        Private iSort As String
        Private iReportFormat As String
        Private iApprovalType As String

        ' =============================================
        ' Data access properties
        ' =============================================

        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString
            ' The fields are appended in a fixed order: padded id, district, site, year, the two
            ' header pieces, the 99-character district flags, a 30-character title, two
            ' 8-character dates, two 8-character transfer numbers, two 6-character entry dates, a
            ' 2-character trans code, and then single characters for sort, format and approval.
            Dim sb As New System.Text.StringBuilder
            With sb
                .Append(idBuf.PadRight(38, " "c))
                .Append(distNum)
                .Append(siteNum)
                .Append(year)
                .Append(authBuf)
                .Append(lenBuf)

                'Districts
                Dim temp As String = Districts
                ' GetData marks chosen districts with "Y" in a string of spaces; swapping the
                ' spaces for "N" gives one Y/N flag per position. For example, if districts 3 and
                ' 12 are chosen, positions 3 and 12 are "Y" and the other 97 are "N". The report
                ' title is appended next, padded to 30 characters.
                temp = temp.Replace(" ", "N")
                .Append(temp)

                'Report title - length 30
                .Append(ReportTitle.PadRight(30, " "c))

                ' Date range
                If isZeroDate(FromDate) Then
                    ' Each date field is 8 characters wide: eight spaces when isZeroDate reports
                    ' no date, otherwise MMddyy plus two spaces. For example, November 6, 2008
                    ' becomes "110608  ".
                    .Append("        ")
                Else
                    .Append(Format(FromDate, "MMddyy"))
                    .Append("  ")
                End If
                If isZeroDate(ToDate) Then
                    .Append("        ")
                Else
                    .Append(Format(ToDate, "MMddyy"))
                    .Append("  ")
                End If

                ' Transfer# range - From
                If FromTransNo.Trim = "" Then
                    ' A blank transfer number becomes six spaces; otherwise leading zeros are
                    ' added, so "45" becomes "000045". The two-space separator that follows is
                    ' appended in both cases.
                    .Append("      ")
                Else
                    .Append(FromTransNo.PadLeft(6, "0"c))
                End If
                .Append("  ")

                ' Transfer# range - To
                If ToTransNo.Trim = "" Then
                    .Append("      ")
                Else
                    .Append(ToTransNo.PadLeft(6, "0"c))
                End If
                .Append("  ")

                ' Date entered range - From
                If isZeroDate(FromDateEnt) Then
                    ' The date-entered fields are 6 characters each (MMddyy or six spaces), with
                    ' no trailing separator, unlike the first date range.
                    .Append("      ")
                Else
                    .Append(Format(FromDateEnt, "MMddyy"))
                End If

                ' Date entered range - To
                If isZeroDate(ToDateEnt) Then
                    .Append("      ")
                Else
                    .Append(Format(ToDateEnt, "MMddyy"))
                End If

                ' Trans Code
                .Append(TransCode.PadRight(2, " "c))

                ' Sort
                .Append(Sort.PadRight(1, " "c))

                ' Report format
                .Append(ReportFormat.PadRight(1, " "c))

                ' Approval type
                .Append(ApprovalType.PadRight(1, " "c))
            End With
            ' The last four fields are padded only. PadRight never truncates, so a title longer
            ' than 30 characters or a trans code longer than 2 makes its field wider and shifts
            ' every later position. Sort, format and approval receive the single-character keys
            ' "1" to "3" from the combo boxes.
            Return sb.ToString
        End Function

        ''' <summary>
        ''' The properties below are plain pass-throughs to the backing fields, with no validation
        ''' or conversion.
        ''' </summary>
        Public Property Districts() As String
            Get
                Return iDistricts
            End Get
            Set(ByVal value As String)
                iDistricts = value
            End Set
        End Property

        Public Property ReportTitle() As String
            Get
                Return iReportTitle
            End Get
            Set(ByVal value As String)
                iReportTitle = value
            End Set
        End Property

        Public Property FromDate() As Date
            Get
                Return iFromDate
            End Get
            Set(ByVal value As Date)
                iFromDate = value
            End Set
        End Property

        Public Property ToDate() As Date
            Get
                Return iToDate
            End Get
            Set(ByVal value As Date)
                iToDate = value
            End Set
        End Property

        Public Property FromDateEnt() As Date
            Get
                Return iFromDateEnt
            End Get
            Set(ByVal value As Date)
                iFromDateEnt = value
            End Set
        End Property

        Public Property ToDateEnt() As Date
            Get
                Return iToDateEnt
            End Get
            Set(ByVal value As Date)
                iToDateEnt = value
            End Set
        End Property

        Public Property FromTransNo() As String
            Get
                Return iFromTransNo
            End Get
            Set(ByVal value As String)
                iFromTransNo = value
            End Set
        End Property

        Public Property ToTransNo() As String
            Get
                Return iToTransNo
            End Get
            Set(ByVal value As String)
                iToTransNo = value
            End Set
        End Property

        Public Property TransCode() As String
            Get
                Return iTransCode
            End Get
            Set(ByVal value As String)
                iTransCode = value
            End Set
        End Property

        Public Property Sort() As String
            Get
                Return iSort
            End Get
            Set(ByVal value As String)
                iSort = value
            End Set
        End Property

        Public Property ReportFormat() As String
            Get
                Return iReportFormat
            End Get
            Set(ByVal value As String)
                iReportFormat = value
            End Set
        End Property

        Public Property ApprovalType() As String
            Get
                Return iApprovalType
            End Get
            Set(ByVal value As String)
                iApprovalType = value
            End Set
        End Property

    End Class

#End Region

#Region "Constructors and initialize"

    ' Constructor called from main menu
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        ' This overload passes the menu's LinkNode to the base form. The other overload omits it.
        ' Both must call InitializeComponent after the base constructor.
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ' Constructor called from other applications
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        ' This overload is for callers that have no menu node.
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ' -----------------------------------------------------------------------------
    ' Name : loadDropDowns
    ' Args : -
    ' Date : 11/06/2008
    ' Comments : Initialize drop downs
    '
    ' -----------------------------------------------------------------------------
    Private Sub loadDropDowns()
        ' ------------------------------------------------
        ' Report format
        ' ------------------------------------------------
        With dtReportFormat
            ' Builds the report format list with keys "1" to "3". GetData copies the selected key
            ' into ReportFormat, which ToString writes as one character. The columns are added
            ' after Clear, so this method is meant to run only once per form, from the Load
            ' handler.
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim dr As DataRow
            dr = .NewRow
            dr("Key") = "1"
            dr("Description") = "1 - District Transfers"
            .Rows.Add(dr)
            dr = .NewRow
            dr("Key") = "2"
            dr("Description") = "2 - Cross District (by seq#)"
            .Rows.Add(dr)
            dr = .NewRow
            dr("Key") = "3"
            dr("Description") = "3 - Cross District (by dist#)"
            .Rows.Add(dr)
        End With
        With cmbReportFormat
            .Clear()
            ' ValueMember "Key" is what SelectedValue returns, and presets save and restore that
            ' value; DisplayMember only controls the text shown.
            .DataSource = dtReportFormat
            .ValueMember = "Key"
            .DisplayMember = "Description"
            Try
                ' Any failure to select the first row is ignored, so the combo may be left with no
                ' selection.
                .SelectedIndex = 0
            Catch ex As Exception

            End Try
        End With
        ' ------------------------------------------------
        ' Report sort
        ' ------------------------------------------------
        With dtReportSort
            ' The sort keys feed TP0100RequestParms.Sort the same way the format keys feed
            ' ReportFormat.
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim dr As DataRow
            dr = .NewRow
            dr("Key") = "1"
            dr("Description") = "1 - Date"
            .Rows.Add(dr)
            dr = .NewRow
            dr("Key") = "2"
            dr("Description") = "2 - Transfer Number"
            .Rows.Add(dr)
            dr = .NewRow
            dr("Key") = "3"
            dr("Description") = "3 - Date Entered"
            .Rows.Add(dr)
        End With
        With cmbReportSort
            .Clear()
            .DataSource = dtReportSort
            .ValueMember = "Key"
            .DisplayMember = "Description"
            Try
                .SelectedIndex = 0
            Catch ex As Exception

            End Try
        End With
        ' ------------------------------------------------
        ' Report type (approval type)
        ' ------------------------------------------------
        With dtReportType
            ' The approval-type keys feed ApprovalType; the combo box itself is named
            ' cmbReportType, and so is the preset tag "RptType".
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim dr As DataRow
            dr = .NewRow
            dr("Key") = "1"
            dr("Description") = "1 - Approved Only"
            .Rows.Add(dr)
            dr = .NewRow
            dr("Key") = "2"
            dr("Description") = "2 - Unapproved Only"
            .Rows.Add(dr)
            dr = .NewRow
            dr("Key") = "3"
            dr("Description") = "3 - All"
            .Rows.Add(dr)
        End With
        With cmbReportType
            .Clear()
            .DataSource = dtReportType
            .ValueMember = "Key"
            .DisplayMember = "Description"
            Try
                .SelectedIndex = 0
            Catch ex As Exception

            End Try
        End With
        ' ------------------------------------------------
        ' Districts
        ' ------------------------------------------------
        cboDistricts.DataSource = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
        ' The district combo uses the "No" column as its value and "Display" as its text. GetData
        ' converts the value with CInt to find the district's position in the flag string.
        cboDistricts.DisplayMember = "Display"
        cboDistricts.ValueMember = "No"
        ' ClearForm runs before this method in the Load handler and sets SelectedValue before any
        ' data source exists, so the current district is selected again here once binding is done.
        cboDistricts.SelectedValue = MainForm.CurrentDistrict
    End Sub

    ''' <summary>
    ''' Restores a saved preset. The form is cleared first, so any field the preset lacks keeps its
    ''' cleared value. When GetBulkTags returns False, nothing beyond the clear happens.
    ''' </summary>
    Private Sub LoadPresets()
        ClearForm()
        ' The preset is identified by system "REPFIN", program "TP0100" and the fixed codes "00"
        ' and "0001". SavePresets uses the same four values.
        If Preset.GetBulkTags(PresetSystem, "TP0100", "00", "0001") Then
            Try
                ' Each field is restored inside its own Try, so one bad or missing tag does not
                ' stop the rest from loading.
                cboDistricts.SelectedValue = Preset.BulkTagsValue("District", MainForm.CurrentDistrict)
            Catch ex As Exception

            End Try
            Try
                txtReportTitle.Text = Preset.BulkTagsValue("Report", "")
            Catch ex As Exception

            End Try
            Try
                txtTransCode.Text = Preset.BulkTagsValue("TransCode", "")
            Catch ex As Exception

            End Try
            Try
                ' A missing date tag gives "", and CDate("") throws. The exception is caught and
                ' the date picker stays as ClearForm left it.
                dtpStartDate.Value = CDate(Preset.BulkTagsValue("StartDate", ""))
            Catch ex As Exception

            End Try
            Try
                dtpEndDate.Value = CDate(Preset.BulkTagsValue("EndDate", ""))
            Catch ex As Exception

            End Try
            Try
                txtTranNoFrom.Text = Preset.BulkTagsValue("TranFrom", "")
            Catch ex As Exception

            End Try
            Try
                txtTranNoTo.Text = Preset.BulkTagsValue("TranTo", "")
            Catch ex As Exception

            End Try
            Try
                dtpDateEnteredStart.Value = CDate(Preset.BulkTagsValue("DteEnt1", ""))
            Catch ex As Exception

            End Try
            Try
                dtpDateEnteredEnd.Value = CDate(Preset.BulkTagsValue("DteEnt2", ""))
            Catch ex As Exception

            End Try
            Try
                ' The combo tags default to key "1", the first entry of each list.
                cmbReportFormat.SelectedValue = Preset.BulkTagsValue("RptFormat", "1")
            Catch ex As Exception

            End Try
            Try
                cmbReportSort.SelectedValue = Preset.BulkTagsValue("RptSort", "1")
            Catch ex As Exception

            End Try
            Try
                cmbReportType.SelectedValue = Preset.BulkTagsValue("RptType", "1")
            Catch ex As Exception

            End Try
            ' The selected and available lists are rebuilt from the full district table. The tag
            ' name uses CStr(CInt(No)), which drops leading zeros, so district "05" is looked up
            ' as "Dist5"; this matches the names SavePresets writes. Districts without a "1" tag
            ' go to the available list.
            lstFromDist.Items.Clear()
            lstToDist.Items.Clear()
            Dim dtDist As DataTable
            dtDist = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
            For Each dr As DataRow In dtDist.Rows
                If Preset.BulkTagsValue("Dist" & CStr(CInt(dr("No"))), "") = "1" Then
                    lstToDist.Items.Add(CStr(dr("Display")))
                Else
                    lstFromDist.Items.Add(CStr(dr("Display")))
                End If
            Next
            ' Refreshes the move and remove buttons for the newly rebuilt lists.
            EnableDisableFields()
        End If
    End Sub

    ''' <summary>
    ''' Writes every field to the preset store and then saves it under the same key that LoadPresets
    ''' reads.
    ''' </summary>
    Private Sub SavePresets()
        ' A single Try covers all the writes and the save. An exception, such as from a combo with
        ' no selected value, abandons the save with no message.
        Try
            Preset.AddBulkTagValue("District", cboDistricts.SelectedValue.ToString, True)
            Preset.AddBulkTagValue("Report", txtReportTitle.Text, False)
            Preset.AddBulkTagValue("TransCode", txtTransCode.Text, False)
            ' Dates are stored as ValueOnScreen text; LoadPresets turns that text back into dates
            ' with CDate.
            Preset.AddBulkTagValue("StartDate", dtpStartDate.ValueOnScreen, False)
            Preset.AddBulkTagValue("EndDate", dtpEndDate.ValueOnScreen, False)
            Preset.AddBulkTagValue("TranFrom", txtTranNoFrom.Text, False)
            Preset.AddBulkTagValue("TranTo", txtTranNoTo.Text, False)
            Preset.AddBulkTagValue("DteEnt1", dtpDateEnteredStart.ValueOnScreen, False)
            Preset.AddBulkTagValue("DteEnt2", dtpDateEnteredEnd.ValueOnScreen, False)
            Preset.AddBulkTagValue("RptFormat", cmbReportFormat.SelectedValue.ToString, False)
            Preset.AddBulkTagValue("RptSort", cmbReportSort.SelectedValue.ToString, False)
            Preset.AddBulkTagValue("RptType", cmbReportType.SelectedValue.ToString, False)
            ' Only the selected districts get a "Dist" tag, set to "1". On loading, districts with
            ' no tag return "" and are placed in the available list.
            For idx As Integer = 0 To lstToDist.Items.Count - 1
                Dim currDist As Integer
                ' The district number is taken from the first two characters of the display text.
                ' For example, an item starting "12" gives 12 and the tag "Dist12".
                currDist = CInt(Mid(lstToDist.Items(idx).ToString, 1, 2))
                Preset.AddBulkTagValue("Dist" & CStr(currDist), "1", False)
            Next
            ' The status message appears only when SaveBulkTags reports success.
            If Preset.SaveBulkTags(PresetSystem, "TP0100", "00", "0001") Then
                SetFormDisplayStatus(Me, "Preset TP0100 saved")
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Public interface"

    ''' <summary>
    ''' Form state. The Load handler creates the status strip manager, and GetData replaces the
    ''' request parameters each time it runs.
    ''' </summary>
    Private holdCaller As Object
    Private holdCurrReportReqParms As TP0100RequestParms
    Private holdCurrReportRequestResponse As ReportRequestResponse
    Private holdCurrFY As String
    Private holdCurrReportTitle As String = Nothing
    Private holdSSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Backing tables for the three combo boxes, filled once by loadDropDowns.
    ''' </summary>
    Private dtReportFormat As DataTable = New DataTable
    Private dtReportSort As DataTable = New DataTable
    Private dtReportType As DataTable = New DataTable

    ''' <summary>
    ''' One preset store per form instance; PresetSystem is the system key passed to GetBulkTags and
    ''' SaveBulkTags.
    ''' </summary>
    Private Preset As ProcessPreset = New ProcessPreset
    Private PresetSystem As String = "REPFIN"

    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return holdCurrReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            holdCurrReportRequestResponse = value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return holdCurrFY
        End Get
        Set(ByVal value As String)
            holdCurrFY = value
        End Set
    End Property

    Public Property CurrReportTitle() As String
        Get
            Return holdCurrReportTitle
        End Get
        Set(ByVal value As String)
            holdCurrReportTitle = value
        End Set
    End Property

    Public Property Caller() As Object
        Get
            Return holdCaller
        End Get
        Private Set(ByVal value As Object)
            holdCaller = value
        End Set
    End Property

    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return holdSSManager
        End Get
    End Property

    ''' <summary>
    ''' The setter is private, so only GetData changes this value, and it does so by creating a new
    ''' object each time.
    ''' </summary>
    Public Property CurrReportReqParms() As TP0100RequestParms
        Get
            Return holdCurrReportReqParms
        End Get
        Private Set(ByVal value As TP0100RequestParms)
            holdCurrReportReqParms = value
        End Set
    End Property

    ' --------------------------------------------------------------------------------------------
    ' Name: ClearForm
    ' Inputs: none
    ' Returns: none
    ' Effects: Clears individual controls on the form
    ' --------------------------------------------------------------------------------------------
    Public Overrides Sub ClearForm()
        ' Clears the controls through the shared routine, then resets the district choice: the
        ' current district alone is selected and every other district is available.
        ' EnableDisableFields runs after the Try, so the buttons are refreshed even if the reset
        ' fails.
        Try
            modGlobal.ClearForm(Me)
            ' ------------------------------
            ' Districts
            ' ------------------------------
            cboDistricts.SelectedValue = MainForm.CurrentDistrict
            lstFromDist.Items.Clear()
            Dim dtDist As DataTable
            dtDist = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
            Dim currDist As String = ""
            For Each dr As DataRow In dtDist.Rows
                ' The comparison is between the "No" value as text and MainForm.CurrentDistrict,
                ' so the two must have the same format, including any leading zeros.
                If CStr(dr("No")) = MainForm.CurrentDistrict Then
                    currDist = CStr(dr("Display"))
                Else
                    lstFromDist.Items.Add(CStr(dr("Display")))
                End If
            Next
            lstToDist.Items.Clear()
            lstToDist.Items.Add(currDist)
        Catch ex As Exception

        End Try
        ' * * * * * * * * * * * * * * * * * * * *
        ' Setup enabled states for several buttons
        ' * * * * * * * * * * * * * * * * * * * *
        EnableDisableFields()
    End Sub

    ' --------------------------------------------------------------------------------------------
    ' Name: GetData
    ' Inputs: none
    ' Returns: nothing
    ' Effects: Save form's date to variables.
    ''         This procedure is specific to each report.
    ' --------------------------------------------------------------------------------------------
    Public Sub GetData()
        ' Copies the screen into a new TP0100RequestParms. ValidateData calls this only after
        ' every check has passed, so SaveData always sends the values that were just validated.
        CurrReportTitle = txtReportTitle.Text

        ' ----------------------------------------------------------
        ' Create a new version (or instance of request parameters)
        ' ----------------------------------------------------------
        CurrReportReqParms = New TP0100RequestParms
        With CurrReportReqParms
            ' ----------------------------------
            ' Districts
            ' ----------------------------------
            Dim temp As String = ""
            ' Starts with 99 spaces, one position per district number. Mid then replaces single
            ' characters with "Y".
            temp = temp.PadRight(99, " "c)

            ' With DistrictAccess 2, every entry in the selected list is flagged. For example,
            ' items starting "03" and "12" set positions 3 and 12. With any other access level,
            ' only the combo's district is flagged.
            If UserSecurityManager.USERSEC_TPRQST.DistrictAccess = 2 Then
                For idx As Integer = 0 To lstToDist.Items.Count - 1
                    Dim currDist As Integer
                    currDist = CInt(Mid(lstToDist.Items(idx).ToString, 1, 2))
                    Mid(temp, currDist, 1) = "Y"
                Next
            Else
                ' The combo's value is used directly as the position, so district 7 sets character
                ' 7.
                Mid(temp, CInt(cboDistricts.SelectedValue), 1) = "Y"
            End If
            .Districts = temp
            ' ----------------------------------
            ' Report title
            ' ----------------------------------
            .ReportTitle = txtReportTitle.Text
            ' ----------------------------------
            ' Date range
            ' ----------------------------------
            .FromDate = dtpStartDate.DateOnScreen
            ' DateOnScreen gives the zero date for an empty picker, and ToString writes blanks for
            ' that date.
            .ToDate = dtpEndDate.DateOnScreen
            ' ----------------------------------
            ' Date entered range
            ' ----------------------------------
            .FromDateEnt = dtpDateEnteredStart.DateOnScreen
            .ToDateEnt = dtpDateEnteredEnd.DateOnScreen
            ' ----------------------------------
            ' Transfer# range
            ' ----------------------------------
            .FromTransNo = txtTranNoFrom.Text
            ' The transfer numbers are stored as typed; ToString adds the leading zeros.
            .ToTransNo = txtTranNoTo.Text
            ' ----------------------------------
            ' Trans code
            ' ----------------------------------
            .TransCode = txtTransCode.Text
            ' ----------------------------------
            ' Report sort
            ' ----------------------------------
            .Sort = cmbReportSort.SelectedValue.ToString
            ' ----------------------------------
            ' Report format
            ' ----------------------------------
            .ReportFormat = cmbReportFormat.SelectedValue.ToString
            ' ----------------------------------
            ' Report type
            ' ----------------------------------
            .ApprovalType = cmbReportType.SelectedValue.ToString
        End With
    End Sub

    ' --------------------------------------------------------------------------------------------
    ' Name: SaveData
    ' Inputs: none
    ' Returns: none
    ' Effects: Performs record updates and inserts. Error handling. Sets Data form behavior
    ''         accordingly; such as beginedit, enableedit, clearform, closeform.
    ''         This procedure is specific to each report.
    ' --------------------------------------------------------------------------------------------
    Public Function SaveData() As Boolean
        ' ValidateData also runs GetData, so a new CurrReportReqParms exists before RequestReport
        ' reads it. Skipping validation would send stale values, or Nothing on the first submit.
        If ValidateData() = False Then
            Return False
        End If

        ' * * * * * * * * * * * * * * * *
        ' Create a new request
        ' * * * * * * * * * * * * * * * *
        CurrReportRequestResponse = RequestReport(RFSocketProxy, CurrReportReqParms)
        ' * * * * * * * * * * * * * * * * * * * * * * * * * 
        ' Display text from request response
        ' * * * * * * * * * * * * * * * * * * * * * * * * * 
        SetFormDisplayStatus(Me, CurrReportRequestResponse.ToString)

        ' The response text is already shown in the status area; the caller receives only the IsOK
        ' result.
        Return CurrReportRequestResponse.IsOK
    End Function

    ' --------------------------------------------------------------------------------------------
    ' Name: ValidateData
    ' Inputs: none
    ' Returns: boolean
    ' Effects: Perform field validations onscreen - All field data is available from Screen object
    ''         This procedure is specific to each report
    ' --------------------------------------------------------------------------------------------
    Public Function ValidateData() As Boolean
        ' The checks run in order, and the first failure shows a message, moves focus to the
        ' offending control (switching tabs for the district list) and returns False. With
        ' DistrictAccess 2, an empty selected list is rejected.
        If UserSecurityManager.USERSEC_TPRQST.DistrictAccess = 2 AndAlso _
        lstToDist.Items.Count = 0 Then
            MsgBox("At least one district has to be selected.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Try
                TabControl1.SelectedTab = TabPage2
                lstFromDist.Focus()
            Catch ex As Exception

            End Try
            Return False
        End If
        Dim codeSingle As String = ""
        codeSingle = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
        ' A blank single or cross code from security falls back to "TP". For example, a blank
        ' single code and a cross code of "TX" make "TP" and "TX" the only accepted entries.
        If codeSingle.Trim = "" Then codeSingle = "TP"
        Dim codeCross As String = ""
        codeCross = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
        If codeCross.Trim = "" Then codeCross = "TP"
        ' The entry must match one of the two codes exactly; it is not trimmed first.
        If txtTransCode.Text <> codeSingle AndAlso _
        txtTransCode.Text <> codeCross Then
            MsgBox("Valid Trans Codes are " & codeSingle & " or " & codeCross & ".", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Try
                txtTransCode.Focus()
            Catch ex As Exception

            End Try
            Return False
        End If
        ' ------------------------------
        ' Check date ranges
        ' ------------------------------
        If Not isZeroDate(dtpStartDate.DateOnScreen) AndAlso _
        Not InCurrentFiscalYear(dtpStartDate.DateOnScreen, MainForm.CurrentYear) Then
            ' Reached only when the start date is set and InCurrentFiscalYear rejects it for
            ' MainForm.CurrentYear; empty dates skip this check.
            MsgBox("Invalid date for this fiscal year.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Try
                dtpStartDate.Focus()
            Catch ex As Exception

            End Try
            Return False
        End If
        If Not isZeroDate(dtpEndDate.DateOnScreen) AndAlso _
        Not InCurrentFiscalYear(dtpEndDate.DateOnScreen, MainForm.CurrentYear) Then
            MsgBox("Invalid date for this fiscal year.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Try
                dtpEndDate.Focus()
            Catch ex As Exception

            End Try
            Return False
        End If
        ' The order check applies only when both dates are set; either one may be left empty to
        ' leave that end of the range open.
        If Not isZeroDate(dtpStartDate.DateOnScreen) AndAlso _
        Not isZeroDate(dtpEndDate.DateOnScreen) AndAlso _
        dtpStartDate.DateOnScreen > dtpEndDate.DateOnScreen Then
            MsgBox("The end date cannot be less than the start date.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Try
                dtpEndDate.Focus()
            Catch ex As Exception

            End Try
            Return False
        End If
        ' ------------------------------
        ' Check transfer# range
        ' ------------------------------
        If Not txtTranNoFrom.Text.Trim = "" AndAlso _
        Not txtTranNoTo.Text.Trim = "" AndAlso _
        txtTranNoFrom.Text.Trim.PadLeft(6, "0"c) > txtTranNoTo.Text.Trim.PadLeft(6, "0"c) Then
            ' Both numbers are trimmed and padded to six digits before the string comparison, so
            ' numeric order holds for entries of up to six digits. For example, "45" versus "123"
            ' compares "000045" with "000123" and passes.
            MsgBox("The Transfer# end range cannot be less than the start of the range.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Try
                txtTranNoTo.Focus()
            Catch ex As Exception

            End Try
            Return False
        End If
        ' ------------------------------
        ' Check date entered range
        ' ------------------------------
        If Not isZeroDate(dtpDateEnteredStart.DateOnScreen) AndAlso _
        Not isZeroDate(dtpDateEnteredEnd.DateOnScreen) AndAlso _
        dtpDateEnteredStart.DateOnScreen > dtpDateEnteredEnd.DateOnScreen Then
            ' The date-entered range gets an order check only; it has no fiscal-year check.
            MsgBox("The end date cannot be less than the start date.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Try
                dtpDateEnteredEnd.Focus()
            Catch ex As Exception

            End Try
            Return False
        End If

        ' Retrieve data and check calc fields defined on screen
        GetData()

        ' This point is reached only after every check has passed and GetData has rebuilt the
        ' request parameters.
        Return True
    End Function

    ''' <summary>
    ''' Applies the district-access rules and the button states. DistrictAccess 2 keeps TabPage2
    ''' (the district lists) and disables the combo. Access 1 removes the tab and keeps the combo
    ''' enabled. Any other value removes the tab and disables the combo. The tab is not added back
    ''' once removed.
    ''' </summary>
    Private Sub EnableDisableFields()
        If UserSecurityManager.USERSEC_TPRQST.DistrictAccess <> 2 Then
            Try
                Me.TabControl1.Controls.Remove(Me.TabPage2)
            Catch ex As Exception

            End Try
        End If
        If UserSecurityManager.USERSEC_TPRQST.DistrictAccess <> 1 Then
            cboDistricts.Enabled = False
        End If

        ' The remove buttons need items in the selected list, and the move buttons need items in
        ' the available list.
        If lstToDist.Items.Count = 0 Then
            btnRemoveAll.Enabled = False
            btnRemoveOne.Enabled = False
        Else
            btnRemoveAll.Enabled = True
            btnRemoveOne.Enabled = True
        End If
        If lstFromDist.Items.Count = 0 Then
            btnMoveAll.Enabled = False
            btnMoveOne.Enabled = False
        Else
            btnMoveAll.Enabled = True
            btnMoveOne.Enabled = True
        End If
    End Sub

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Double-clicking moves the selected entry back to the available list. With no selection,
    ''' SelectedItem is Nothing and the exception is swallowed; the Finally block still refreshes
    ''' the buttons.
    ''' </summary>
    Private Sub lstToDist_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstToDist.MouseDoubleClick
        Try
            Dim temp As String = ""
            Dim idx As Integer = 0
            temp = lstToDist.SelectedItem.ToString
            idx = lstToDist.SelectedIndex
            lstToDist.Items.RemoveAt(idx)
            lstFromDist.Items.Add(temp)
        Catch ex As Exception

        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking moves the selected entry to the selected list. Moved items are added at the
    ''' end, so list order reflects the order of moves, not district order.
    ''' </summary>
    Private Sub lstFromDist_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstFromDist.MouseDoubleClick
        Try
            Dim temp As String = ""
            Dim idx As Integer = 0
            temp = lstFromDist.SelectedItem.ToString
            idx = lstFromDist.SelectedIndex
            lstFromDist.Items.RemoveAt(idx)
            lstToDist.Items.Add(temp)
        Catch ex As Exception

        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Same move as double-clicking in the available list; nothing happens when no item is
    ''' selected.
    ''' </summary>
    Private Sub btnMoveOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveOne.Click
        Try
            Dim temp As String = ""
            Dim idx As Integer = 0
            temp = lstFromDist.SelectedItem.ToString
            idx = lstFromDist.SelectedIndex
            lstFromDist.Items.RemoveAt(idx)
            lstToDist.Items.Add(temp)
        Catch ex As Exception

        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the selected list from the full district table instead of moving items across, so
    ''' it ends up in table order.
    ''' </summary>
    Private Sub btnMoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveAll.Click
        Try
            lstFromDist.Items.Clear()
            lstToDist.Items.Clear()
            Dim dtDist As DataTable
            dtDist = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
            For Each dr As DataRow In dtDist.Rows
                lstToDist.Items.Add(CStr(dr("Display")))
            Next
        Catch ex As Exception

        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Same move as double-clicking in the selected list.
    ''' </summary>
    Private Sub btnRemoveOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveOne.Click
        Try
            Dim temp As String = ""
            Dim idx As Integer = 0
            temp = lstToDist.SelectedItem.ToString
            idx = lstToDist.SelectedIndex
            lstToDist.Items.RemoveAt(idx)
            lstFromDist.Items.Add(temp)
        Catch ex As Exception

        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Puts every district back into the available list in table order and empties the selected
    ''' list.
    ''' </summary>
    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            lstFromDist.Items.Clear()
            Dim dtDist As DataTable
            dtDist = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
            For Each dr As DataRow In dtDist.Rows
                lstFromDist.Items.Add(CStr(dr("Display")))
            Next
            lstToDist.Items.Clear()
        Catch ex As Exception

        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the district reset from ClearForm without clearing the other fields: only the logon
    ''' district is selected.
    ''' </summary>
    Private Sub btnLogonDist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogonDist.Click
        lstFromDist.Items.Clear()
        Dim dtDist As DataTable
        dtDist = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
        Dim currDist As String = ""
        For Each dr As DataRow In dtDist.Rows
            If CStr(dr("No")) = MainForm.CurrentDistrict Then
                currDist = CStr(dr("Display"))
            Else
                lstFromDist.Items.Add(CStr(dr("Display")))
            End If
        Next
        lstToDist.Items.Clear()
        lstToDist.Items.Add(currDist)
        EnableDisableFields()
    End Sub

    ''' <summary>
    ''' Moves focus to the tool strip whenever the pointer enters it; any error from Focus is
    ''' ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmShowStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowStatus.Click
        TELTANORGlobal.ShowStatus("Client server activity")
    End Sub

    Private Sub tsmViewJobScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmViewJobScript.Click
        ' A response exists only after SaveData has submitted a request, so before the first
        ' submit this shows a message instead.
        If Not CurrReportRequestResponse Is Nothing Then
            Call New frmJobScriptViewer().DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
        Else
            MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
        End If
    End Sub

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        CloseForm(Me)
    End Sub

    Private Sub tsmPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tsmUndoChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearForm()
    End Sub

    Private Sub tsmReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearScreen.Click, tsbClearScreen.Click
        ClearForm()
    End Sub

    Private Sub tsmRetrieveReportPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRetrieveReportPreset.Click, tsbRetrieveReportPreset.Click
        LoadPresets()
    End Sub

    Private Sub tsmSaveReportPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveReportPreset.Click, tsbSaveReportPreset.Click
        SavePresets()
    End Sub

    Private Sub tsmSubmitJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSubmitJob.Click, tsbSubmitJob.Click
        SubmitJob(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled state in step with its toolbar button, so, for example,
    ''' disabling tsbSubmitJob during a submit also disables tsmSubmitJob.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClearScreen.EnabledChanged, _
        tsbPrintScreen.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbSubmitJob.EnabledChanged
        If Not sender Is Nothing Then
            Dim tool As ToolStripButton = CType(sender, ToolStripButton)
            ' The menu item name is "tsm" plus the button name minus its three-character prefix:
            ' "tsbSubmitJob" becomes "tsmSubmitJob".
            Dim menu As String = "tsm" & tool.Name.Substring(3)
            Dim menuItem As ToolStripMenuItem = Nothing
            For idx As Integer = 0 To MenuStrip1.Items.Count - 1
                Try
                    ' Top-level items that are not ToolStripMenuItem fail the cast and are
                    ' skipped. A menu that lacks the item returns Nothing, which leaves the other
                    ' menus unchanged.
                    menuItem = CType(CType(MenuStrip1.Items(idx), ToolStripMenuItem).DropDownItems(menu), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try
                If Not menuItem Is Nothing Then
                    menuItem.Enabled = tool.Enabled
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Disables the submit button while the request runs synchronously, then enables it again. The
    ''' change of Enabled also updates the matching menu item through CentralEnabledChangedHandler.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As EventArgs)
        tsbSubmitJob.Enabled = False
        SetFormDisplayStatus(Me, "Submitting report. Please wait...")
        ' The Boolean result is not used; the outcome is reported by the validation messages or by
        ' the status text that SaveData sets.
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Gives each menu item and its toolbar button the same icon; the tooltips list the shortcut
    ''' keys.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save preset [Ctrl+A]"
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve preset [Ctrl+T]"
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsmClearScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsbClearScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsbClearScreen.ToolTipText = "Clear screen [Ctrl+R]"
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Shift+F1]"

        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.ToolTipText = "Close Form [F12]"
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub

#End Region

#Region "Interactive processing"

#End Region

#Region "Event handlers"

    ''' <summary>
    ''' Any key press clears the form's status text.
    ''' </summary>
    Private Sub frmTP0100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            SetFormDisplayStatus(Me, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmTP0100_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs in this order: icons, status strips, ClearForm, then loadDropDowns. The district
        ' combo is bound in loadDropDowns, after ClearForm has already tried to select the current
        ' district.
        SetupToolbarAndMenus()

        ' * * * * * * * * * * * * * * * * * * * * * * * *
        ' Setup status strips for toolbar and status bar
        ' * * * * * * * * * * * * * * * * * * * * * * * *
        holdSSManager = New TELTANORStatusStripManager(Me)
        holdSSManager.SetUpStatusStrips(True, _
                                             True, _
                                             True, _
                                             False, _
                                             False, _
                                             False, _
                                             True, _
                                             True, _
                                             True, _
                                             TELTANOREnumerations.TELTANORStatusStripMode.FormLevel, _
                                             TELTANOREnumerations.DATA_FORM_MODE.ModeNotSet)
        ' * * * * * * * * * * * * * * * * * *
        ' Setup form to default initial state
        ' * * * * * * * * * * * * * * * * * *
        Call ClearForm()
        ' Binds the combo boxes and selects the first entry of each, then selects the current
        ' district again.
        loadDropDowns()
        ' The button caption names the logon district that btnLogonDist_Click selects.
        btnLogonDist.Text = "District " & MainForm.CurrentDistrict & " only"
        EnableDisableFields()
    End Sub

    Private Sub frmTP0100_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Closes frmWait once the form is shown, ignoring any error from Close.
            frmWait.Close()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
