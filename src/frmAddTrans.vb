' Collects either a warrant number or an existing transfer number, plus benefit options, a
' transfer code and a year, and starts adding a payroll transfer from them. Load fills the
' dropdowns and then applies defaults from the user's security settings and any warrant passed in.
' The two lookup dialogs write a chosen warrant back through their WarrantSelected event.
' ProcessData validates through PayTransfer and opens either frmAddTransWarrant or
' frmAddTransPayTran modally, handing it the same PayTransfer instance. Those child forms can
' raise CloseAllForms to end this form as well.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmAddTrans

    ''' <summary>
    ''' Setting it through the Mode property also rebuilds the status strips and reruns
    ''' EnableDisableFields.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE

    Private _CurrentRec As PayTransfer
    Private _IsDirty As Boolean = False
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' True only while Load applies the default values, so code can tell those programmatic changes
    ''' apart from user edits.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Decides whether PrefillFields uses the single-fund or the cross-fund default transaction
    ''' code; it is also passed on to the child add forms.
    ''' </summary>
    Private _FundMode As FundModes
    ''' <summary>
    ''' Passed unchanged to whichever child add form ProcessData opens.
    ''' </summary>
    Private _LN As LinkNode
    ''' <summary>
    ''' Starts as an empty string so that Load's Trim test works when the constructor without a
    ''' warrant is used.
    ''' </summary>
    Private _PassedWarrant As String = ""

    Public Property Mode As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return Me._Mode
        End Get
        Set(value As TELTANOREnumerations.DATA_FORM_MODE)
            Me._Mode = value

            ' When Mode is set from a constructor, _SSManager has not been created yet, because
            ' Load builds it. The call fails and is swallowed here, and Load repeats the same
            ' setup once the manager exists.
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, , Mode)
            Catch ex As Exception

            End Try

            EnableDisableFields()
        End Set
    End Property

    Friend ReadOnly Property FundMode() As FundModes
        Get
            Return _FundMode
        End Get
    End Property

    Friend ReadOnly Property TransferNumber() As String
        Get
            ' Left-pads with zeros to six characters, so "42" becomes "000042". Text of six or
            ' more characters is returned unchanged.
            Return txtTransNo.Text.PadLeft(6, "0"c)
        End Get
    End Property

    Sub New(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE, ByVal pLN As LinkNode, ByVal FundMode As FundModes)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Mode = mode
        _FundMode = FundMode
        _LN = pLN
    End Sub

    ''' <summary>
    ''' Same as the first constructor, but it also keeps a warrant number that Load puts into
    ''' txtWarrNo after the defaults are applied.
    ''' </summary>
    Sub New(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE, ByVal pLN As LinkNode, ByVal FundMode As FundModes, ByVal Warrant As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Mode = mode
        _FundMode = FundMode
        _LN = pLN
        _PassedWarrant = Warrant
    End Sub

    Private Sub frmAddTrans_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to MouseMove, so any mouse movement over the form
    ''' clears the status text.
    ''' </summary>
    Private Sub frmAddTrans_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmAddTrans_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetupIcons()
        ' Must run before PrefillFields, because setting SelectedValue only finds a match once
        ' each combo has its DataSource.
        LoadDropdowns()
        LoadSettings()

        setupFormCaption()

        'Setup Studio Status Strip
        _SSManager = New TELTANORStatusStripManager(Me)
        ' The manager is created only here, so this is the first status strip setup that can
        ' succeed.
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, , Mode)

        _IsDirty = False
        _InitialLoad = True

        PrefillFields()
        ' Runs after PrefillFields so a warrant handed in by the caller is shown when the form
        ' opens.
        If _PassedWarrant.Trim <> "" Then
            txtWarrNo.Text = _PassedWarrant
        End If


        _InitialLoad = False
        EnableDisableFields()

    End Sub

    Private Sub frmAddTrans_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Me._IsDirty Then

            Dim ans As DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' Cancel keeps the form open. Yes processes first and keeps the form open if
            ' processing fails. No falls through to saving the window settings and closing.
            If ans = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Yes Then
                If Not Me.ProcessData() Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        End If
        SaveSettings()

    End Sub

    Private Sub btnEmpLookup_Click(sender As Object, e As EventArgs) Handles btnEmpLookup.Click
        Dim lookup As New frmEmployeeLookup


        ' The handler is attached before ShowDialog so that a warrant picked inside the dialog
        ' fills txtWarrNo while the dialog is still open. It is detached and the dialog disposed
        ' afterwards.
        AddHandler lookup.WarrantSelected, AddressOf HandleWarrantSelected
        Try
            lookup.ShowDialog(Me)
        Catch ex As Exception

        End Try
        ' Refreshes the warrant grid button once the lookup closes.
        EnableDisableFields()

        RemoveHandler lookup.WarrantSelected, AddressOf HandleWarrantSelected
        lookup.Dispose()
    End Sub

    Private Sub btnWarrantGrid_Click(sender As Object, e As EventArgs) Handles btnWarrantGrid.Click
        Dim grid As New frmWarrantGrid

        AddHandler grid.WarrantSelected, AddressOf HandleWarrantSelected
        Try
            grid.ShowDialog(Me)
        Catch ex As Exception

        End Try

        RemoveHandler grid.WarrantSelected, AddressOf HandleWarrantSelected
        grid.Dispose()

    End Sub

    Private Sub tsbProcess_Click(sender As Object, e As EventArgs) Handles tsbProcess.Click, mnuProcess.Click
        ProcessData()
    End Sub

    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbExit.Click, mnuExit.Click
        Me.Close()
    End Sub

    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub HandleWarrantSelected(Sender As Object, warrant As String)
        txtWarrNo.Text = warrant
    End Sub

    Private Sub LoadDropdowns()
        'List of Yes No
        Dim YN As New DataTable

        With YN
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            Dim NewRow As DataRow
            ' Users without CanProcessBenefits get only the "N" row, so they cannot select
            ' processing of benefits.
            If UserSecurityManager.USERSEC_PGUPDT.CanProcessBenefits Then
                NewRow = .NewRow
                NewRow("Key") = "Y"
                NewRow("Description") = "Y - Yes"
                .Rows.Add(NewRow)
            End If
            NewRow = .NewRow
            NewRow("Key") = "N"
            NewRow("Description") = "N - No"
            .Rows.Add(NewRow)
        End With

        With cboProcessBen
            .Clear()

            .DataSource = YN
            .ValueMember = "Key"
            .DisplayMember = "Description"

        End With

        ' A copy, so that the two combos are not bound to one shared table. Force Remap offers the
        ' same choices as Process Benefits, including the missing "Y" for users without benefit
        ' rights.
        Dim fRemap As DataTable = YN.Copy
        With cboForceRemap
            .Clear()

            .DataSource = fRemap
            .ValueMember = "Key"
            .DisplayMember = "Description"

        End With

        ' Unlike YN, this list always contains both Y and N, whatever the user's rights.
        Dim YNnb As New DataTable

        With YNnb
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            Dim NewRow As DataRow = .NewRow
            NewRow("Key") = "Y"
            NewRow("Description") = "Y - Yes"
            .Rows.Add(NewRow)
            NewRow = .NewRow
            NewRow("Key") = "N"
            NewRow("Description") = "N - No"
            .Rows.Add(NewRow)
        End With

        With cboIncludeCredits
            .Clear()

            .DataSource = YNnb
            .ValueMember = "Key"
            .DisplayMember = "Description"

        End With

        Dim yDT As New DataTable

        With yDT
            .Clear()

            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            Dim NewRow As DataRow
            Dim StartYear As Integer = CInt(getFullYear(MainForm.CurrentYear))

            ' The loop runs 0 To 100 inclusive, giving 101 years. For a full year Y the list
            ' covers Y-25 through Y+75.
            StartYear -= 25

            For i As Integer = 0 To 100
                NewRow = .NewRow
                NewRow("Key") = StartYear.ToString
                NewRow("Description") = StartYear.ToString
                .Rows.Add(NewRow)

                StartYear += 1
            Next

        End With

        With cboYear
            .Clear()

            .DataSource = yDT
            .ValueMember = "Key"
            .DisplayMember = "Description"
        End With

    End Sub

    Private Sub PrefillFields()

        ' Each default sits in its own Try, so one failing assignment does not stop the others
        ' from being applied.
        Try

            cboProcessBen.SelectedValue = "N"

        Catch ex As Exception

        End Try

        Try
            ' Users without CanProcessBenefits get "N", which is the only row their list holds.
            If UserSecurityManager.USERSEC_PGUPDT.CanProcessBenefits Then
                cboProcessBen.SelectedValue = "Y"
            Else
                cboProcessBen.SelectedValue = "N"
            End If
        Catch ex As Exception

        End Try

        Try
            ' Include Credits and Force Remap default to "Y" only when the user can process
            ' benefits and the matching preference flag is set; every other case gives "N".
            If UserSecurityManager.USERSEC_PGUPDT.CanProcessBenefits Then
                If UserSecurityManager.USERSEC_PGUPDT.IncludeBenefitCredits Then
                    cboIncludeCredits.SelectedValue = "Y"
                Else
                    cboIncludeCredits.SelectedValue = "N"
                End If
            Else
                cboIncludeCredits.SelectedValue = "N"
            End If
        Catch ex As Exception

        End Try

        Try
            If UserSecurityManager.USERSEC_PGUPDT.CanProcessBenefits Then
                If UserSecurityManager.USERSEC_PGUPDT.ForceRemapOfBenefits Then
                    cboForceRemap.SelectedValue = "Y"
                Else
                    cboForceRemap.SelectedValue = "N"
                End If
            Else
                cboForceRemap.SelectedValue = "N"
            End If
        Catch ex As Exception

        End Try


        Try
            ' Single-fund mode uses the single-fund default code; every other fund mode uses the
            ' cross-fund code.
            If (_FundMode = FundModes.SingleFund) Then
                txtCode.Text = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
            Else
                txtCode.Text = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
            End If

        Catch ex As Exception

        End Try

        Try
            ' Selects the current full year, which LoadDropdowns always includes in the list.
            cboYear.SelectedValue = getFullYear(MainForm.CurrentYear)
        Catch ex As Exception

        End Try


    End Sub

    Private Function ProcessData() As Boolean

        ' Exactly one of the two numbers is required: both empty or both filled stops here with a
        ' message and returns False.
        If txtWarrNo.Text.Trim = "" And txtTransNo.Text.Trim = "" Then
            MsgBox("You must enter a warrant number or a transfer number to copy.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Return False
        ElseIf txtWarrNo.Text.Trim <> "" And txtTransNo.Text.Trim <> "" Then
            MsgBox("You can only enter either warrant number or a transfer number to copy.", MsgBoxStyle.OkOnly, "Payroll Transfers")
            Return False
        End If

        Dim buff As New PayTransfer.ValidateAddBuffer
        With buff
            .District = MainForm.CurrentDistrict
            .FiscalYear = getFullYear(MainForm.CurrentYear)
            ' A non-blank warrant number selects warrant validation; otherwise the transfer number
            ' is validated.
            If Not txtWarrNo.Text.Trim = "" Then
                .ValidationType = PayTransfer.ValidateAddBuffer.ValType.Warrant
                .WarrantNo = txtWarrNo.Text
            Else
                .ValidationType = PayTransfer.ValidateAddBuffer.ValType.Transfer
                .TransactionNo = txtTransNo.Text
            End If

            .ProcessBen = cboProcessBen.SelectedValue.ToString
            .GenBenCredits = cboIncludeCredits.SelectedValue.ToString
            .ForceRemap = cboForceRemap.SelectedValue.ToString
            .TransCode = txtCode.Text
            .TransYear = cboYear.SelectedValue.ToString

        End With

        Dim payTran As New PayTransfer

        ' On success, the matching description label shows payTran.AddDescription and the other
        ' label is cleared. On failure, the database error message is shown and False is returned.
        If payTran.ValidateAdd(buff) Then
            If buff.ValidationType = PayTransfer.ValidateAddBuffer.ValType.Warrant Then
                lblWarrDesc.Text = payTran.AddDescription
                lblTranDesc.Text = ""
                Dim gwaBuff As New PayTransfer.GetWarrantAddBuffer
                With gwaBuff
                    .District = MainForm.CurrentDistrict
                    .FiscalYear = getFullYear(MainForm.CurrentYear)
                    .WarrantNo = txtWarrNo.Text
                End With

                ' Only when the warrant's records load does the warrant add form open. Otherwise
                ' no child form opens and execution still reaches Return True.
                If payTran.GetWarrantAddRecords(gwaBuff) Then
                    ' The child receives this same payTran, which already holds the validated data
                    ' and the loaded warrant records.
                    Dim addT As New frmAddTransWarrant(TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE, _LN, _FundMode, payTran)
                    AddHandler addT.CloseAllForms, AddressOf CalledFromClosing
                    Try
                        addT.ShowDialog(Me)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Payroll Transfers")
                        Return False
                    Finally
                        RemoveHandler addT.CloseAllForms, AddressOf CalledFromClosing
                        addT.Dispose()
                    End Try
                End If
            Else
                lblWarrDesc.Text = ""
                lblTranDesc.Text = payTran.AddDescription
                Dim addTran As New frmAddTransPayTran(TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE, _LN, _FundMode, payTran)
                AddHandler addTran.CloseAllForms, AddressOf CalledFromClosing
                Try

                    addTran.ShowDialog(Me)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Payroll Transfers")
                    Return False
                Finally
                    RemoveHandler addTran.CloseAllForms, AddressOf CalledFromClosing
                    addTran.Dispose()
                End Try
            End If
        Else
            MsgBox(payTran.DBErrorMessage, MsgBoxStyle.OkOnly, "Payroll Transfers")
            Return False
        End If

        ' True means validation passed and no exception escaped a child dialog. It does not report
        ' what the user did in the child form.
        Return True
    End Function

    Private Sub CalledFromClosing()
        ' Ends the dialog as Close does; Close is ignored while the child dialog is still open.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub EnableDisableFields()

        ' The warrant grid button is enabled only while _Warrant_DataTable has at least one row.
        If _Warrant_DataTable.Rows.Count = 0 Then
            btnWarrantGrid.Enabled = False
        Else
            btnWarrantGrid.Enabled = True
        End If

    End Sub


#Region " Save & Load Settings"


    ''' <summary>
    ''' Restores this form's saved settings; called from Load before the caption and status strips
    ''' are set up.
    ''' </summary>
    Private Sub LoadSettings()

        SaveCustomSettings.LoadFormSettings(Me, 681, 497, "")

    End Sub

    ''' <summary>
    ''' Called from FormClosing only after any save prompt has let the close go ahead, so a
    ''' cancelled close saves nothing.
    ''' </summary>
    Private Sub SaveSettings()

        SaveCustomSettings.SaveFormSettings(Me, "")

    End Sub

#End Region

    Private Sub setupFormCaption()

        ' With no current district the caption is left unchanged.
        If MainForm.CurrentDistrict.Trim <> "" Then

            Try
                Dim dist As String = DistrictRecord.DisplayDistrict(MainForm.CurrentDistrict, MainForm.CurrentYear)
                CoreRoutines.SetupFormCaption(Me, "Add Payroll Transfer", dist, "TELTANOR/OASIS")
            Catch ex As Exception
                ' If building the district display text fails, the caption falls back to the
                ' user's district number followed by "- NO NAME".
                CoreRoutines.SetupFormCaption(Me, "Add Payroll Transfer", TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each menu item shares its icon and tooltip text with the matching toolbar button, so the
    ''' menu and the toolbar look alike.
    ''' </summary>
    Private Sub SetupIcons()
        With mnuProcess
            .ToolTipText = "Process"
            .Image = TELTANORGlobal.GetTELTANORIcon("icoWORKSTATIONDOWNLOAD24").ToBitmap()
        End With
        With mnuExit
            .ToolTipText = "Close [F12]"
            .Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        End With
        With mnuPrint
            .ToolTipText = "Print this Form [F11]"
            .Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        End With
        With tsbProcess
            .ToolTipText = "Process [F3]"
            .Image = TELTANORGlobal.GetTELTANORIcon("icoWORKSTATIONDOWNLOAD24").ToBitmap()
        End With
        With tsbExit
            .ToolTipText = "Close [F12]"
            .Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        End With
        With tsbPrintScreen
            .ToolTipText = "Print this Form [F11]"
            .Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        End With
        With btnEmpLookup
            .Image = TELTANORGlobal.GetTELTANORIcon("icoSTUDENT24").ToBitmap()
        End With

        With btnWarrantGrid
            .Image = TELTANORGlobal.GetTELTANORIcon("icoADDROW24").ToBitmap()
        End With

        Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub

End Class
