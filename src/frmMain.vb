' Main window of the application. A tree of link nodes, retrieved at load, decides which
' data-entry user control appears in the first panel of SplitContainer2, or which report or
' approval dialog opens. Toolbar and menu commands are then forwarded to whichever control matches
' the selected node's MasterFileID. Load runs in a fixed order: security flag, status strips,
' caption, icons, saved settings, tree, then event wiring. The field holdSelectedNode is set by a
' tree double click, a single click in single-click mode, or Enter, and every command handler and
' EnableDisableFields read it. Closing saves settings and grid layouts, and FormClosed then ends
' the process.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' Implements ITerminator. Its TerminateApplication exits the process with code 0 whatever sender
''' or reason it is given.
''' </summary>
Public Class frmMain
    Implements ITerminator

    ' needed for current menuing technique
    Private Shared linkNodes() As LinkNode = Nothing

    ' needed for Treeview  control to process node events
    Private holdSelectedNode As LinkNode

    ' needed for current function to setup status strips
    Private ssManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Taken from the status strip manager's progress bar panel in setUpStatusStrips. Progress
    ''' updates themselves go through ssManager.
    ''' </summary>
    Private tspStatus As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' When True, a single mouse click on a tree node does what a double click does. It is loaded
    ''' from and saved to the GENERAL settings section and mirrors tsmSingleClick.Checked.
    ''' </summary>
    Private singleClickMode As Boolean = False  ' used in TreeView Control

    ''' <summary>
    ''' Captured once, from UserYear and UserDiNo, when the form is constructed. The caption's
    ''' district lookup reads these through CurrentYear and CurrentDistrict.
    ''' </summary>
    Private currYear As String = UserYear
    Private currDist As String = UserDiNo


    ''' <summary>
    ''' All four content controls are created with the form, two per fund mode. The Show* methods
    ''' still recreate a control if its field has become Nothing.
    ''' </summary>
    Friend WithEvents ctlSingleFund As uctlSingleFund = New uctlSingleFund(FundModes.SingleFund)
    Friend WithEvents ctlCrossFund As uctlSingleFund = New uctlSingleFund(FundModes.CrossFund)
    Friend WithEvents ctlSingleMerge As uctlMerge = New uctlMerge(FundModes.SingleFund)
    Friend WithEvents ctlCrossMerge As uctlMerge = New uctlMerge(FundModes.CrossFund)
    ''' <summary>
    ''' Set by KeyDown in the tree and consumed by KeyUp. A KeyUp that arrives without a matching
    ''' KeyDown in the tree is ignored, for example an Enter pressed while another window had focus.
    ''' </summary>
    Private enterKey As Boolean
    ''' <summary>
    ''' Set by tsmClearSettings_Click after the user confirms. It makes SaveSettings wipe the stored
    ''' settings at close instead of writing the current ones.
    ''' </summary>
    Private ClearSettingsOnExit As Boolean = False

    Public Sub New()
        InitializeComponent()
        Application.EnableVisualStyles()
        ' Validation still runs when focus leaves a control, but an invalid value does not trap
        ' focus in that control.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        ' Only the two fund-grid controls are hooked. A row change re-runs EnableDisableFields
        ' because the Delete and Inspect states depend on GridHasEntry and SelectedRowApproved.
        AddHandler ctlSingleFund.RowChanged, AddressOf RowChangedOnGrid
        AddHandler ctlCrossFund.RowChanged, AddressOf RowChangedOnGrid
    End Sub

    ''' <summary>
    ''' The node most recently opened from the tree. It is Nothing until the first double click,
    ''' single click or Enter, and it drives every command's Select Case.
    ''' </summary>
    Public ReadOnly Property SelectedNode() As LinkNode
        Get
            Return holdSelectedNode
        End Get
    End Property

    Public ReadOnly Property CurrentYear() As String
        Get
            Return currYear
        End Get
    End Property

    Public ReadOnly Property CurrentDistrict() As String
        Get
            Return currDist
        End Get
    End Property

    Private Sub frmMain_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

        Try
            ' Closes the wait window once the main form is visible. Any exception, such as the
            ' wait form already being closed, is ignored.
            frmWait.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' The End statement that follows terminates the whole process right after this
            ' cleanup, even if other forms are still open.
            TELTANORClass.TELTANORCloseQCC()
        Catch ex As Exception

        End Try
        End

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved here, while the child controls still exist, so their grid layouts can
        ' be read. Stopping the timer keeps the status refresh from firing during teardown.
        SaveSettings()
        tmrStatus.Enabled = False
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The security request must come before the retrieve, and the retrieve before reading the
        ' access flag for the same module/function pair.
        QSSXDSProxy.SecurityRequestForModule("QFINANCE", "PAYXFR")
        QSSXDSProxy.SecurityRetrieveForModule("QFINANCE", "PAYXFR", False, True)
        GlobalSecurityFlag = QSSXDSProxy.SecurityRetrieveAccessFlag("QFINANCE", "PAYXFR", "", True)
        ' An empty access flag is treated as read-only. GlobalSecurityFlag "R" later disables Add
        ' and Clear for PG03 and PG04 in EnableDisableFields.
        If String.IsNullOrEmpty(GlobalSecurityFlag) Then
            GlobalSecurityFlag = "R"
        End If
        ' Without global write access the flag is forced to "R", whatever the security lookup
        ' returned.
        If Not TELTANORGlobal.GlobalWriteAccess Then GlobalSecurityFlag = "R"

        TELTANORGlobal.CloseProgress()

        ' Setup Status, Database, District Status and Month/Date Status Strips
        setUpStatusStrips()
        ' The caption is set only when a district is known; see setupFormCaption.
        setupFormCaption()
        SetFormDisplayStatus(Me, "Application initialized")
        ' Lets the status text and the caption paint before the slower icon, settings and tree
        ' loading that follows.
        Application.DoEvents()
        SetupIcons()
        ' Settings are loaded before SetTreeCursor below, so the cursor and hot tracking reflect
        ' the saved single-click mode.
        LoadSettings()

        ' Bring the panel containing the linknodes' associated data entry fields to the front
        Panel1.BringToFront()

        ' Populate the treeAP
        Dim UserSecID As String = USERSEC_PG02xx.SingleFundUsersecID
        ' The whole link node list comes from the server in one call, then SetupTree arranges it
        ' into groups.
        linkNodes = LinkNode.RetrieveAll(GLSocketProxy)
        SetupTree(linkNodes, True)

        SetTreeCursor()

        ' Subscribes only to StartProgress. The Progress and CloseProgress handlers are attached
        ' later, in a cycle driven by those events.
        RegisterEventDelegates()

        ' No node is selected yet, so this disables every command button and menu item.
        EnableDisableFields(Nothing)

        Me.WindowState = FormWindowState.Normal

    End Sub


    Private Sub tsmClearSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearSettings.Click
        Dim sb As New StringBuilder
        sb.AppendLine("This action will delete all your custom settings for this application.")
        sb.AppendLine("Are you sure you want to proceed?")
        ' DefaultButton2 makes No the default answer. Answering No later resets the flag to False,
        ' so the last answer given before closing wins.
        ClearSettingsOnExit = (MsgBox(sb.ToString, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Confirm Settings Deletion") = MsgBoxResult.Yes)
    End Sub

    Private Sub mnuUserSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserSecurity.Click
        ' Opened non-modally, so the main form stays usable while it is open.
        Dim findSecurity As frmUserSecurity = New frmUserSecurity()

        Try

            findSecurity.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAbout.Click
        ShowAbout()
    End Sub


    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click, tsmAdd.Click
        ' Refreshes the button states first, using the node current before the dialog opens.
        EnableDisableFields(SelectedNode)

        If holdSelectedNode Is Nothing Then Exit Sub

        ' PG01 and PG02 open frmAddTrans modally in add-new mode, differing only in fund mode, and
        ' dispose it afterwards. PG03 and PG04 instead ask the visible merge control to validate
        ' its data.
        Select Case holdSelectedNode.MasterFileID.Trim
            Case "PG01"
                Dim PG02xxAdd_SF As frmAddTrans = New frmAddTrans(DATA_FORM_MODE.DATA_FORM_ADD_NEW_MODE, holdSelectedNode, FundModes.SingleFund)
                Try
                    PG02xxAdd_SF.ShowDialog(Me)
                Catch ex As Exception

                End Try
                ' Dispose runs even if ShowDialog threw, because the exception is swallowed inside
                ' the Try.
                PG02xxAdd_SF.Dispose()

            Case "PG02"
                Dim PG02xxAdd_CF As frmAddTrans = New frmAddTrans(DATA_FORM_MODE.DATA_FORM_ADD_NEW_MODE, holdSelectedNode, FundModes.CrossFund)
                Try
                    PG02xxAdd_CF.ShowDialog(Me)
                Catch ex As Exception

                End Try
                PG02xxAdd_CF.Dispose()

            Case "PG03"
                If ctlSingleMerge.Visible Then
                    ctlSingleMerge.ValidateData()
                End If

            Case "PG04"
                If ctlCrossMerge.Visible Then
                    ctlCrossMerge.ValidateData()
                End If
        End Select
    End Sub

    Private Sub tsbClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClearSelection.Click, tsmClearSelection.Click
        ' Each case acts only when the matching control is visible. A node whose control was never
        ' shown, or was removed by RemoveUserControls, does nothing.
        If holdSelectedNode Is Nothing Then Exit Sub

        Select Case holdSelectedNode.MasterFileID.Trim
            Case "PG01"
                If ctlSingleFund.Visible Then
                    ctlSingleFund.ClearScreen()
                End If
            Case "PG02"
                If ctlCrossFund.Visible Then
                    ctlCrossFund.ClearScreen()
                End If
            Case "PG03"
                If ctlSingleMerge.Visible Then
                    ctlSingleMerge.ClearScreen()
                End If
            Case "PG04"
                If ctlCrossMerge.Visible Then
                    ctlCrossMerge.ClearScreen()
                End If
        End Select

        EnableDisableFields(SelectedNode)

    End Sub

    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click, tsmDelete.Click
        ' Disabling the form blocks further clicks while the control deletes the transaction.
        Me.Enabled = False
        Try
            If holdSelectedNode Is Nothing Then Exit Sub

            Select Case holdSelectedNode.MasterFileID.Trim
                Case "PG01"
                    If ctlSingleFund.Visible Then
                        ctlSingleFund.DeletePayTrans()
                    End If
                Case "PG02"
                    If ctlCrossFund.Visible Then
                        ctlCrossFund.DeletePayTrans()
                    End If
            End Select
        Catch ex As Exception
            ' Delete failures are reported to the user. Inspect and View, below, swallow their
            ' exceptions silently.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Delete")
        End Try
        ' Also reached after an exception from the control, because the Catch handles it.
        Me.Enabled = True
        EnableDisableFields(SelectedNode)

    End Sub

    Private Sub tsbGridOutput_Click(sender As Object, e As EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        ' Grid output is offered only for the two fund controls; the merge nodes (PG03 and PG04)
        ' have no case here.
        EnableDisableFields(SelectedNode)

        If holdSelectedNode Is Nothing Then Exit Sub

        Select Case holdSelectedNode.MasterFileID.Trim
            Case "PG01"
                If ctlSingleFund.Visible Then
                    ctlSingleFund.GridOutput()
                End If
            Case "PG02"
                If ctlCrossFund.Visible Then
                    ctlCrossFund.GridOutput()
                End If
        End Select
    End Sub

    Private Sub tsmInspect_Click(sender As Object, e As EventArgs) Handles tsmInspect.Click, tsbInspect.Click
        ' Same pattern as Delete: the form is disabled during the call and the button states are
        ' refreshed afterwards, since inspecting can change the grid.
        Me.Enabled = False
        Try
            If holdSelectedNode Is Nothing Then Exit Sub

            Select Case holdSelectedNode.MasterFileID.Trim
                Case "PG01"
                    If ctlSingleFund.Visible Then
                        ctlSingleFund.InspectPayTrans()
                    End If
                Case "PG02"
                    If ctlCrossFund.Visible Then
                        ctlCrossFund.InspectPayTrans()
                    End If
            End Select
        Catch ex As Exception

        End Try
        Me.Enabled = True
        EnableDisableFields(SelectedNode)
    End Sub

    Private Sub tsbView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbView.Click, tsmView.Click
        ' View runs the visible fund control's search. Refreshing afterwards enables Delete and
        ' Inspect if the search filled the grid.
        Me.Enabled = False
        Try
            If holdSelectedNode Is Nothing Then Exit Sub

            Select Case holdSelectedNode.MasterFileID.Trim
                Case "PG01"
                    If ctlSingleFund.Visible Then
                        ctlSingleFund.PerformSearch()
                    End If
                Case "PG02"
                    If ctlCrossFund.Visible Then
                        ctlCrossFund.PerformSearch()
                    End If
            End Select
        Catch ex As Exception

        End Try
        Me.Enabled = True
        EnableDisableFields(SelectedNode)

    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, tsmPrintScreen.Click
        ' Prints the whole main form through the shared form printer, passing True for both
        ' options.
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tsmExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExit.Click
        Close()
    End Sub

    Private Sub tsmShowStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowStatus.Click
        ShowStatus("Payroll Transfers Client-Server Status")
    End Sub

    Private Sub tsmSingleClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSingleClick.Click
        ' Reads the menu item's Checked state after the click and applies it to the tree cursor.
        ' The same state is saved at close.
        singleClickMode = tsmSingleClick.Checked
        SetTreeCursor()
    End Sub

    Private Sub treeAP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles treeAP.KeyDown
        enterKey = True
    End Sub

    Private Sub treeAP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles treeAP.KeyUp
        ' Acts only when the released key is Enter and its KeyDown was also seen in the tree. The
        ' flag is cleared on every path, so each key press is handled at most once.
        If Not (e.KeyCode = Keys.Enter) Or Not enterKey Then
            enterKey = False
            Exit Sub
        End If
        enterKey = False


        ' The same sequence as a double click, so pressing Enter on a selected node opens it.
        Dim selNode As TreeNode = CType(sender, TreeView).SelectedNode
        SetFormDisplayStatus(Me, Nothing)
        Dim lnkNode As LinkNode = TryCast(selNode, LinkNode)
        If lnkNode IsNot Nothing Then
            holdSelectedNode = lnkNode
            HandleLinkNodeDblClick(lnkNode)
        End If

    End Sub

    Private Sub treeAP_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeAP.NodeMouseClick
        If singleClickMode AndAlso (e.Node IsNot Nothing) Then
            ' Selects the clicked node first, because the double-click handler reads the tree's
            ' SelectedNode rather than e.Node.
            treeAP.SelectedNode = e.Node
            treeAP_NodeMouseDoubleClick(sender, e)
        End If
    End Sub

    Private Sub treeAP_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeAP.NodeMouseDoubleClick
        ' Uses the tree's selected node; non-LinkNode tree nodes are ignored.
        Dim selNode As TreeNode = CType(sender, TreeView).SelectedNode
        SetFormDisplayStatus(Me, Nothing)
        Dim lnkNode As LinkNode = TryCast(selNode, LinkNode)
        If lnkNode IsNot Nothing Then
            holdSelectedNode = lnkNode
            HandleLinkNodeDblClick(lnkNode)
        End If

    End Sub


    Private Sub setupFormCaption()
        ' A blank district leaves the caption untouched. A failed district lookup falls back to
        ' the district number followed by " - NO NAME".
        If CurrentDistrict.Trim <> "" Then
            Try
                Dim district As String = DistrictRecord.DisplayDistrict(CurrentDistrict, CurrentYear)
                CoreRoutines.SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, district, "TELTANOR/OASIS")
            Catch ex As Exception
                CoreRoutines.SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End If
    End Sub

    Private Sub HandleLinkNodeDblClick(ByVal LN As LinkNode)
        Dim formCaption As String
        ' Button states are refreshed for the new node before anything else, even when the node
        ' turns out to do nothing.
        EnableDisableFields(LN)
        If LN Is Nothing Then Exit Sub

        formCaption = LN.Text & "<>" & LN.ModuleTaskFlag
        ' Only nodes with a non-blank ModuleTaskFlag act. Any other node just gets the button
        ' refresh above.
        If LN.ModuleTaskFlag.Trim <> "" Then
            Dim district As String
            Try
                district = DistrictRecord.DisplayDistrict(CurrentDistrict, CurrentYear)
            Catch ex As Exception
                district = CurrentDistrict & " - NO NAME"
            End Try
            CoreRoutines.SetupFormCaption(Me, LN.Text, district, "TELTANOR/OASIS")

            ' For PG01 to PG04, an AccessFlag of "X" clears the panel and shows a no-access
            ' message. Otherwise RemoveUserControls keeps the matching control if it is already
            ' shown and returns True, so Show* is skipped and the control keeps its data. Example:
            ' opening PG01 twice makes the second RemoveUserControls("SingleFund") find
            ' ctlSingleFund and return True, so ShowSingleFundControl does not run again.
            Select Case Trim(LN.MasterFileID)
                Case "PG01"
                    If LN.AccessFlag = "X" Then
                        RemoveUserControls()
                        Label1.Text = "You do not have access to " & LN.Text
                    Else
                        If Not RemoveUserControls("SingleFund") Then
                            ShowSingleFundControl(LN)
                        End If
                    End If
                Case "PG02"
                    If LN.AccessFlag = "X" Then
                        RemoveUserControls()
                        Label1.Text = "You do not have access to " & LN.Text
                    Else
                        If Not RemoveUserControls("CrossFund") Then
                            ShowCrossFundControl(LN)
                        End If
                    End If
                Case "PG03"
                    If LN.AccessFlag = "X" Then
                        RemoveUserControls()
                        Label1.Text = "You do not have access to " & LN.Text
                    Else
                        If Not RemoveUserControls("SingleMerge") Then
                            ShowSingleMergeControl(LN)
                        End If
                    End If
                Case "PG04"
                    If LN.AccessFlag = "X" Then
                        RemoveUserControls()
                        Label1.Text = "You do not have access to " & LN.Text
                    Else
                        If Not RemoveUserControls("CrossMerge") Then
                            ShowCrossMergeControl(LN)
                        End If
                    End If
                ' PG06 builds an internal report request named after the node's ModuleTaskName and
                ' hands it to the report launcher. Any failure is swallowed.
                Case "PG06"
                    Try
                        Dim repReq As New ReportRequest
                        repReq.Caller = Me
                        repReq.IsExternal = False
                        repReq.InputFile = Nothing
                        repReq.ModID = Trim(LN.MasterFileID)
                        repReq.RepName = Trim(LN.ModuleTaskName)
                        repReq.Source = Nothing
                        ReportLauncher.LaunchReport(Me, LN, repReq)
                    Catch ex As Exception

                    End Try

                Case "PG07"
                    Try
                        ' PG07 opens the approval maintenance form modally in search mode and
                        ' disposes it once it closes.
                        Dim f As New frmApprovalMaint(DATA_FORM_MODE.DATA_FORM_SEARCH_MODE, LN)
                        f.ShowDialog()
                        f.Dispose()
                    Catch ex As Exception

                    End Try
                Case Else
                    ' Any other MasterFileID clears the panel and shows a placeholder text in
                    ' Label1.
                    RemoveUserControls()
                    Label1.Text = LN.Text & " IS COMING SOON"

            End Select
        End If
    End Sub

#Region "User Control Display"

    ''' <summary>
    ''' Recreates the control if needed, collapses Panel2 so Panel1 fills the split container, sizes
    ''' the control to Panel1, and adds it. The control is anchored before BringToFront, because the
    ''' anchor line reaches it as the last item in the collection and BringToFront moves it to the
    ''' front. Focus then goes to the district combo.
    ''' </summary>
    Private Sub ShowSingleFundControl(LN As LinkNode)
        If ctlSingleFund Is Nothing Then
            ctlSingleFund = New uctlSingleFund(FundModes.SingleFund)
        End If


        With SplitContainer2
            .Panel2Collapsed = True
            ctlSingleFund.Visible = True
            Try
                ctlSingleFund.CallingLinkNode = LN
                ctlSingleFund.Height = .Panel1.Height
                ctlSingleFund.Width = .Panel1.Width
                .Panel1.Controls.Add(ctlSingleFund)
                ' Controls.Add appends, so Count - 1 is the control just added. Anchoring all four
                ' sides makes it resize with the panel.
                .Panel1.Controls.Item(.Panel1.Controls.Count - 1).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                ctlSingleFund.BringToFront()
                ctlSingleFund.cboDistrict.Focus()


            Catch ex As Exception

            End Try
        End With
    End Sub
    ''' <summary>
    ''' Handler for RowChanged from both fund controls, added in the constructor.
    ''' </summary>
    Private Sub RowChangedOnGrid(Sender As Object, e As EventArgs)
        EnableDisableFields(SelectedNode)
    End Sub

    ''' <summary>
    ''' Same steps as ShowSingleFundControl, except that the control is added before being sized.
    ''' The result is the same because sizing follows in the same call.
    ''' </summary>
    Private Sub ShowCrossFundControl(LN As LinkNode)
        If ctlCrossFund Is Nothing Then
            ctlCrossFund = New uctlSingleFund(FundModes.CrossFund)
        End If

        With SplitContainer2
            ctlCrossFund.CallingLinkNode = LN
            .Panel2Collapsed = True
            ctlCrossFund.Visible = True
            Try
                .Panel1.Controls.Add(ctlCrossFund)
                ctlCrossFund.Height = .Panel1.Height
                ctlCrossFund.Width = .Panel1.Width
                .Panel1.Controls.Item(.Panel1.Controls.Count - 1).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                ctlCrossFund.BringToFront()
                ctlCrossFund.cboDistrict.Focus()


            Catch ex As Exception

            End Try
        End With
    End Sub
    ''' <summary>
    ''' Same steps as the fund controls, but the merge control gets no initial focus.
    ''' </summary>
    Private Sub ShowSingleMergeControl(LN As LinkNode)
        If ctlSingleMerge Is Nothing Then
            ctlSingleMerge = New uctlMerge(FundModes.SingleFund)
        End If

        With SplitContainer2
            ctlSingleMerge.CallingLinkNode = LN
            .Panel2Collapsed = True
            ctlSingleMerge.Visible = True
            Try
                ctlSingleMerge.Height = .Panel1.Height
                ctlSingleMerge.Width = .Panel1.Width
                .Panel1.Controls.Add(ctlSingleMerge)
                .Panel1.Controls.Item(.Panel1.Controls.Count - 1).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                ctlSingleMerge.BringToFront()


            Catch ex As Exception

            End Try
        End With
    End Sub
    ''' <summary>
    ''' Cross-fund counterpart of ShowSingleMergeControl, with the same order of steps.
    ''' </summary>
    Private Sub ShowCrossMergeControl(LN As LinkNode)
        If ctlCrossMerge Is Nothing Then
            ctlCrossMerge = New uctlMerge(FundModes.CrossFund)
        End If

        With SplitContainer2
            ctlCrossMerge.CallingLinkNode = LN
            .Panel2Collapsed = True
            ctlCrossMerge.Visible = True
            Try
                ctlCrossMerge.Height = .Panel1.Height
                ctlCrossMerge.Width = .Panel1.Width
                .Panel1.Controls.Add(ctlCrossMerge)
                .Panel1.Controls.Item(.Panel1.Controls.Count - 1).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                ctlCrossMerge.BringToFront()


            Catch ex As Exception

            End Try
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Clears Panel1 of every content control except the one named by ControlNameToKeep, and
    ''' returns True only if that control was found there. Controls are matched by their Name
    ''' property, so the user controls are recognised only if it is "uctlSingleFund" or "uctlMerge".
    ''' Label1 is always kept. A kept fund or merge control is also checked against the form's own
    ''' field, so a stale instance with the same fund mode is not mistaken for it. Removing a
    ''' content control re-expands Panel2, undoing what the Show* methods did.
    ''' </summary>
    Private Function RemoveUserControls(Optional ControlNameToKeep As String = "") As Boolean
        Dim bError As Boolean
        Dim cntlKeep As Boolean = False

        ' Repeats the scan whenever Case Else removed an unrecognised control and broke out of the
        ' For Each. The loop ends when a scan finishes without such a removal.
        Do
            ' With one control or none left in Panel1, nothing is scanned, so a lone remaining
            ' control is never removed and the function returns False.
            If Me.SplitContainer2.Panel1.Controls.Count > 1 Then
                For Each ctl As Control In Me.SplitContainer2.Panel1.Controls
                    bError = False

                    Select Case ctl.Name

                        Case "Label1"

                        Case "uctlSingleFund"
                            Try
                                With CType(ctl, uctlSingleFund)
                                    If .FundMode = FundModes.CrossFund Then
                                        If ControlNameToKeep = "CrossFund" Then
                                            ' The kept instance must be the form's own field, not
                                            ' just a control in the same mode.
                                            If ctl.Equals(ctlCrossFund) Then
                                                cntlKeep = True
                                                Continue For
                                            End If
                                        End If
                                    ElseIf .FundMode = FundModes.SingleFund Then
                                        If ControlNameToKeep = "SingleFund" Then
                                            If ctl.Equals(ctlSingleFund) Then
                                                cntlKeep = True
                                                Continue For
                                            End If
                                        End If
                                    End If
                                    ' Removes the field instance for this fund mode, not
                                    ' necessarily ctl itself. Afterwards the field stays set, so a
                                    ' later Show call reuses the same control.
                                    If .FundMode = FundModes.CrossFund AndAlso ctlCrossFund IsNot Nothing Then
                                        With Me.SplitContainer2
                                            .Panel2Collapsed = False
                                            ctlCrossFund.Visible = False
                                            .Panel1.Controls.Remove(ctlCrossFund)
                                        End With
                                    End If
                                    If .FundMode = FundModes.SingleFund AndAlso ctlSingleFund IsNot Nothing Then
                                        With Me.SplitContainer2
                                            .Panel2Collapsed = False
                                            ctlSingleFund.Visible = False
                                            .Panel1.Controls.Remove(ctlSingleFund)
                                        End With
                                    End If
                                End With
                            Catch ex As Exception

                            End Try
                        Case "uctlMerge"
                            Try
                                With CType(ctl, uctlMerge)
                                    If .FundMode = FundModes.CrossFund Then
                                        If ControlNameToKeep = "CrossMerge" Then
                                            If ctl.Equals(ctlCrossMerge) Then
                                                cntlKeep = True
                                                Continue For
                                            End If
                                        End If
                                    ElseIf .FundMode = FundModes.SingleFund Then
                                        If ControlNameToKeep = "SingleMerge" Then
                                            If ctl.Equals(ctlSingleMerge) Then
                                                cntlKeep = True
                                                Continue For
                                            End If
                                        End If
                                    End If
                                    If .FundMode = FundModes.CrossFund AndAlso ctlCrossMerge IsNot Nothing Then
                                        With Me.SplitContainer2
                                            .Panel2Collapsed = False
                                            ctlCrossMerge.Visible = False
                                            .Panel1.Controls.Remove(ctlCrossMerge)
                                        End With
                                    End If
                                    If .FundMode = FundModes.SingleFund AndAlso ctlSingleMerge IsNot Nothing Then
                                        With Me.SplitContainer2
                                            .Panel2Collapsed = False
                                            ctlSingleMerge.Visible = False
                                            .Panel1.Controls.Remove(ctlSingleMerge)
                                        End With
                                    End If
                                End With
                            Catch ex As Exception

                            End Try
                        ' Evaluated after the fixed names. Any other control whose Name equals the
                        ' argument is kept, and with the default "" this matches a control with an
                        ' empty Name.
                        Case ControlNameToKeep
                            cntlKeep = True

                        Case Else
                            ' Removing changes the collection, so Exit For leaves the loop, and
                            ' bError makes the Do loop start a fresh scan.
                            Me.SplitContainer2.Panel1.Controls.Remove(ctl)
                            bError = True
                            Exit For
                    End Select

                Next
            Else
                Exit Do
            End If
        Loop While bError = True

        Return cntlKeep

    End Function


    ''' <summary>
    ''' Sets the Add, Delete, Inspect, Clear, View, Grid Output and Report commands, toolbar button
    ''' and menu item alike, from the node, its AccessFlag, the per-user transaction rights and the
    ''' current grid state. No branch here enables Report. Called after tree selection, after most
    ''' commands and on every grid row change.
    ''' </summary>
    Private Sub EnableDisableFields(ByVal currentNode As LinkNode)
        Dim SomethingEnabled As Boolean = False

        If currentNode Is Nothing Then
            DisableAll()
        Else
            ' Fund nodes (PG01 and PG02) use only the node's AccessFlag here. GlobalSecurityFlag
            ' is ignored on this branch.
            If (currentNode.MasterFileID.Trim = "PG01" Or currentNode.MasterFileID.Trim = "PG02") AndAlso Not currentNode.AccessFlag = "X" Then
                ' Read-only access: Add and Delete are off, and Inspect is on only when the grid
                ' has at least one entry.
                If currentNode.AccessFlag = "R" Then
                    tsbAdd.Enabled = False
                    tsmAdd.Enabled = False
                    tsbDelete.Enabled = False
                    tsmDelete.Enabled = False
                    Dim hasEntry As Boolean
                    If currentNode.MasterFileID.Trim = "PG01" Then
                        hasEntry = ctlSingleFund.GridHasEntry
                    Else
                        hasEntry = ctlCrossFund.GridHasEntry
                    End If
                    Me.tsmInspect.Enabled = hasEntry
                    Me.tsbInspect.Enabled = hasEntry
                ElseIf currentNode.MasterFileID.Trim = "PG01" Then
                    ' Add follows the user's single-fund transaction right.
                    If USERSEC_PG02xx.SingleCanTrans Then
                        tsbAdd.Enabled = True
                        tsmAdd.Enabled = True
                    Else
                        tsbAdd.Enabled = False
                        tsmAdd.Enabled = False
                    End If
                    ' Delete needs three things: a non-empty grid, the delete right, and a
                    ' selected row that is not approved. Example: the grid has rows and
                    ' SingleCanDeleteTrans is True, but the selected row is approved, so Delete is
                    ' off while Inspect stays on.
                    If ctlSingleFund.GridHasEntry Then
                        Me.tsmInspect.Enabled = True
                        Me.tsbInspect.Enabled = True
                        If USERSEC_PG02xx.SingleCanDeleteTrans Then
                            If ctlSingleFund.SelectedRowApproved Then
                                Me.tsbDelete.Enabled = False
                                Me.tsmDelete.Enabled = False
                            Else
                                Me.tsbDelete.Enabled = True
                                Me.tsmDelete.Enabled = True
                            End If
                        Else
                            Me.tsbDelete.Enabled = False
                            Me.tsmDelete.Enabled = False
                        End If
                    Else
                        Me.tsbDelete.Enabled = False
                        Me.tsmDelete.Enabled = False
                        Me.tsmInspect.Enabled = False
                        Me.tsbInspect.Enabled = False
                    End If
                Else
                    ' Cross-fund branch, the mirror of PG01, using ctlCrossFund and the Cross*
                    ' rights.
                    If USERSEC_PG02xx.CrossCanTrans Then
                        tsbAdd.Enabled = True
                        tsmAdd.Enabled = True
                    Else
                        tsbAdd.Enabled = False
                        tsmAdd.Enabled = False
                    End If

                    If ctlCrossFund.GridHasEntry Then
                        Me.tsmInspect.Enabled = True
                        Me.tsbInspect.Enabled = True
                        If USERSEC_PG02xx.CrossCanDeleteTrans Then
                            If ctlCrossFund.SelectedRowApproved Then
                                Me.tsbDelete.Enabled = False
                                Me.tsmDelete.Enabled = False
                            Else
                                Me.tsbDelete.Enabled = True
                                Me.tsmDelete.Enabled = True
                            End If
                        Else
                            Me.tsbDelete.Enabled = False
                            Me.tsmDelete.Enabled = False
                        End If
                    Else
                        Me.tsbDelete.Enabled = False
                        Me.tsmDelete.Enabled = False
                        Me.tsmInspect.Enabled = False
                        Me.tsbInspect.Enabled = False
                    End If
                End If

                tsbClearSelection.Enabled = True
                tsmClearSelection.Enabled = True

                tsbReport.Enabled = False
                tsmReport.Enabled = False

                tsbView.Enabled = True
                tsmView.Enabled = True

                tsbGridOutput.Enabled = True
                tsmGridOutput.Enabled = True
                SomethingEnabled = True
            End If

            ' Merge nodes need both a non-"X" AccessFlag and a global flag other than "R". They
            ' allow only Add, which runs validation, and Clear.
            If currentNode.MasterFileID.Trim = "PG03" AndAlso (Not currentNode.AccessFlag = "X" And Not GlobalSecurityFlag = "R") Then
                Me.tsmInspect.Enabled = False
                Me.tsbInspect.Enabled = False
                tsbAdd.Enabled = True
                tsmAdd.Enabled = True
                tsbClearSelection.Enabled = True
                tsmClearSelection.Enabled = True
                Me.tsbDelete.Enabled = False
                Me.tsmDelete.Enabled = False

                tsbReport.Enabled = False
                tsmReport.Enabled = False

                tsbView.Enabled = False
                tsmView.Enabled = False

                tsbGridOutput.Enabled = False
                tsmGridOutput.Enabled = False
                SomethingEnabled = True
            End If

            If currentNode.MasterFileID.Trim = "PG04" AndAlso (Not currentNode.AccessFlag = "X" And Not GlobalSecurityFlag = "R") Then

                Me.tsmInspect.Enabled = False
                Me.tsbInspect.Enabled = False
                tsbAdd.Enabled = True
                tsmAdd.Enabled = True
                tsbClearSelection.Enabled = True
                tsmClearSelection.Enabled = True
                Me.tsbDelete.Enabled = False
                Me.tsmDelete.Enabled = False

                tsbReport.Enabled = False
                tsmReport.Enabled = False

                tsbView.Enabled = False
                tsmView.Enabled = False

                tsbGridOutput.Enabled = False
                tsmGridOutput.Enabled = False
                SomethingEnabled = True
            End If

            ' Reached for any other MasterFileID, for an "X" node, or for PG03 and PG04 under a
            ' read-only global flag. Everything is then switched off.
            If Not SomethingEnabled Then DisableAll()
        End If
    End Sub

    ''' <summary>
    ''' Turns off every node-dependent command. Print screen, settings, status and exit are not
    ''' touched.
    ''' </summary>
    Private Sub DisableAll()
        tsbAdd.Enabled = False
        tsmAdd.Enabled = False

        tsbClearSelection.Enabled = False
        tsmClearSelection.Enabled = False

        tsbDelete.Enabled = False
        tsmDelete.Enabled = False

        tsbReport.Enabled = False
        tsmReport.Enabled = False

        tsbView.Enabled = False
        tsmView.Enabled = False

        tsbGridOutput.Enabled = False
        tsmGridOutput.Enabled = False

        tsmInspect.Enabled = False
        tsbInspect.Enabled = False

    End Sub


    ''' <summary>
    ''' Builds the tree from the flat list. Each node's level comes from which categories are blank:
    ''' both Category2 and Category3 blank means top level, only Category3 blank means sub level,
    ''' otherwise sub-sub level. Omitted nodes are dropped. At each level, group ("G") nodes are
    ''' placed before function ("F") nodes so the parent lookup can find groups added earlier. A
    ''' node whose parent group is not found is silently left out. The showIcons argument is not
    ''' read.
    ''' </summary>
    Private Sub SetupTree(ByVal linkNodes() As LinkNode, ByVal showIcons As Boolean)
        Dim currentGroupLinkNode As TreeNode = Nothing
        Dim TopLevelNode As LinkNode
        Dim SubLevelNode As LinkNode
        Dim SubSubLevelNode As LinkNode

        treeAP.Nodes.Clear()

        If Not linkNodes Is Nothing Then
            Dim topNodes As New ArrayList                           ' group nodes located in the Top Level (Category2 and Category3)
            Dim subNodes As New ArrayList                           ' group nodes located in the Subordinate Level (Category 1)
            Dim subSubNodes As New ArrayList                        ' group nodes located in the subordinate Level (Category 2)
            Dim removed As Boolean

            With treeAP
                For Each LinkNode As LinkNode In linkNodes
                    ' Example: Category1 "A", Category2 "B", Category3 blank gives a sub-level
                    ' node. If it is an F node, it goes under the group whose id is "B".
                    If Trim(LinkNode.Category2).Length = 0 AndAlso Trim(LinkNode.Category3).Length = 0 Then
                        If Not LinkNode.Omit Then
                            topNodes.Add(LinkNode)
                        End If
                    ElseIf Trim(LinkNode.Category3).Length = 0 Then
                        If Not LinkNode.Omit Then
                            subNodes.Add(LinkNode)
                        End If
                    Else
                        If Not LinkNode.Omit Then
                            subSubNodes.Add(LinkNode)
                        End If
                    End If
                Next


                For Each TopLevelNode In topNodes
                    If TopLevelNode.RecordType = "G" Then
                        ' Top-level groups are the tree's roots; every later node hangs under some
                        ' group.
                        .Nodes.Add(TopLevelNode)
                        ' The node's Index addresses the node just added. The image keys must
                        ' match the named images added to imgList in SetupIcons.
                        .Nodes.Item(TopLevelNode.Index).ImageKey = "FOLDERCLOSED"
                        .Nodes.Item(TopLevelNode.Index).SelectedImageKey = "FOLDERMOVETO"
                    End If
                Next


                For Each TopLevelNode In topNodes
                    ' F nodes are also filtered by ShouldLinkNodeBeDisplayed. Top-level F nodes
                    ' are placed under the root group whose id equals their Category1.
                    If TopLevelNode.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(TopLevelNode) Then
                        currentGroupLinkNode = getGroupLinkNodeFromID(treeAP, TopLevelNode.Category1)
                        If currentGroupLinkNode IsNot Nothing Then
                            currentGroupLinkNode.Nodes.Add(TopLevelNode)
                            ' Locked nodes ("X") show the same locked icon whether selected or
                            ' not.
                            If TopLevelNode.AccessFlag = "X" Then
                                currentGroupLinkNode.Nodes.Item(TopLevelNode.Index).ImageKey = "DOCLOCKED"
                                currentGroupLinkNode.Nodes.Item(TopLevelNode.Index).SelectedImageKey = "DOCLOCKED"
                            Else
                                currentGroupLinkNode.Nodes.Item(TopLevelNode.Index).ImageKey = "DOCOPTIONS"
                                currentGroupLinkNode.Nodes.Item(TopLevelNode.Index).SelectedImageKey = "DOCRIGHTGREEN"
                            End If
                        End If
                    End If

                Next

                ' Sub-level groups go under the group matching their Category1, and sub-level
                ' functions under the group matching their Category2.
                For Each SubLevelNode In subNodes
                    If SubLevelNode.RecordType = "G" Then
                        currentGroupLinkNode = getGroupLinkNodeFromID(treeAP, SubLevelNode.Category1)
                        If currentGroupLinkNode IsNot Nothing Then
                            currentGroupLinkNode.Nodes.Add(SubLevelNode)
                            currentGroupLinkNode.Nodes.Item(SubLevelNode.Index).ImageKey = "FOLDERCLOSED"
                            currentGroupLinkNode.Nodes.Item(SubLevelNode.Index).SelectedImageKey = "FOLDERMOVETO"
                        End If
                    End If
                Next

                For Each SubLevelNode In subNodes
                    If SubLevelNode.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(SubLevelNode) Then
                        currentGroupLinkNode = getGroupLinkNodeFromID(treeAP, SubLevelNode.Category2)
                        If currentGroupLinkNode IsNot Nothing Then
                            currentGroupLinkNode.Nodes.Add(SubLevelNode)
                            If SubLevelNode.AccessFlag = "X" Then
                                currentGroupLinkNode.Nodes.Item(SubLevelNode.Index).ImageKey = "DOCLOCKED"
                                currentGroupLinkNode.Nodes.Item(SubLevelNode.Index).SelectedImageKey = "DOCLOCKED"
                            Else
                                currentGroupLinkNode.Nodes.Item(SubLevelNode.Index).ImageKey = "DOCOPTIONS"
                                currentGroupLinkNode.Nodes.Item(SubLevelNode.Index).SelectedImageKey = "DOCRIGHTGREEN"
                            End If
                        End If
                    End If
                Next

                ' Sub-sub groups go under the group matching Category2, and sub-sub functions
                ' under the group matching Category3.
                For Each SubSubLevelNode In subSubNodes
                    If SubSubLevelNode.RecordType = "G" Then
                        currentGroupLinkNode = getGroupLinkNodeFromID(treeAP, SubSubLevelNode.Category2)
                        If currentGroupLinkNode IsNot Nothing Then
                            currentGroupLinkNode.Nodes.Add(SubSubLevelNode)
                            currentGroupLinkNode.Nodes.Item(SubSubLevelNode.Index).ImageKey = "FOLDERCLOSED"
                            currentGroupLinkNode.Nodes.Item(SubSubLevelNode.Index).SelectedImageKey = "FOLDERMOVETO"
                        End If

                    End If
                Next

                For Each SubSubLevelNode In subSubNodes
                    If SubSubLevelNode.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(SubSubLevelNode) Then
                        currentGroupLinkNode = getGroupLinkNodeFromID(treeAP, SubSubLevelNode.Category3)
                        If currentGroupLinkNode IsNot Nothing Then
                            currentGroupLinkNode.Nodes.Add(SubSubLevelNode)

                            If SubSubLevelNode.AccessFlag = "X" Then
                                currentGroupLinkNode.Nodes.Item(SubSubLevelNode.Index).ImageKey = "DOCLOCKED"
                                currentGroupLinkNode.Nodes.Item(SubSubLevelNode.Index).SelectedImageKey = "DOCLOCKED"
                            Else
                                currentGroupLinkNode.Nodes.Item(SubSubLevelNode.Index).ImageKey = "DOCOPTIONS"
                                currentGroupLinkNode.Nodes.Item(SubSubLevelNode.Index).SelectedImageKey = "DOCRIGHTGREEN"
                            End If
                        End If

                    End If
                Next


            End With
            ' Now delete any grouping nodes which have no nodes hanging off them, since they are meaningless
            Do
                ' Only root-level nodes are examined. Each pass removes at most one empty root and
                ' then rescans, because removal invalidates the enumeration. The loop stops after
                ' a pass that removes nothing.
                removed = False
                Try
                    For Each node As TreeNode In treeAP.Nodes
                        If node.Nodes.Count = 0 Then
                            treeAP.Nodes.Item(node.Index).Remove()
                            removed = True
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            Loop While removed

            Try
                ' Expanding everything leaves every reachable function visible without extra
                ' clicks.
                treeAP.ExpandAll()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Searches the whole tree, in pre-order, for the first exact LinkNode of type "G" whose id
    ''' equals the argument. A group's id is its deepest non-blank category: Category3, else
    ''' Category2, else Category1. Blankness is tested after trimming, but the id is compared
    ''' untrimmed. Example: Category1 "10", Category2 "  ", Category3 "" gives the id "10". Returns
    ''' Nothing when no group matches.
    ''' </summary>
    Private Function getGroupLinkNodeFromID(ByVal TV As TreeView, ByVal id As String) As LinkNode

        Dim allTreeNodes As ArrayList = GetAllNodes(TV)
        Dim LN As LinkNode = Nothing
        Dim currentLinkNode As LinkNode = Nothing
        Dim currentLinkNodeId As String = Nothing

        For Each tn As TreeNode In allTreeNodes
            ' The type test is exact, so subclasses of LinkNode and plain TreeNodes are skipped.
            If tn.GetType() Is GetType(LinkNode) Then
                LN = CType(tn, LinkNode)
                If LN.RecordType = "G" Then
                    If Trim(LN.Category3).Length = 0 Then
                        If Trim(LN.Category2).Length = 0 Then
                            currentLinkNodeId = LN.Category1
                        Else
                            currentLinkNodeId = LN.Category2
                        End If
                    Else
                        currentLinkNodeId = LN.Category3
                    End If
                    If currentLinkNodeId = id Then
                        currentLinkNode = LN
                        Exit For
                    End If
                End If
            End If
        Next
        Return currentLinkNode
    End Function

    ''' <summary>
    ''' Returns the nodes in pre-order: each root followed by all its descendants. Passing True
    ''' resets the collector for each root, so the roots' subtrees do not pile up.
    ''' </summary>
    Private Function GetAllNodes(ByVal TV As TreeView) As ArrayList
        Dim allNodes As New ArrayList

        For Each top As TreeNode In TV.Nodes
            allNodes.Add(top)
            allNodes.AddRange(getAllSubNodes(top, True))
        Next
        Return allNodes
    End Function

    ''' <summary>
    ''' The Static collection outlives the call. Recursive calls pass reset False, so they append to
    ''' the same collection, and only the outer call with reset True starts a new one. AddRange in
    ''' GetAllNodes copies the items before the next reset replaces the collection.
    ''' </summary>
    Private Function getAllSubNodes(ByVal n As TreeNode, Optional ByVal reset As Boolean = False) As ICollection
        Static nodes As New Collection
        If reset Then nodes = New Collection

        For Each sub1 As TreeNode In n.Nodes
            nodes.Add(sub1)
            getAllSubNodes(sub1)
        Next
        Return nodes
    End Function

    Private Sub setUpStatusStrips()
        Me.ssManager = New TELTANORStatusStripManager(Me)
        ' Shows every status strip panel in default mode with no data form mode. The data access
        ' mode panel is then hidden, since this form has no single data mode.
        ssManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, _
                                    TELTANOREnumerations.TELTANORStatusStripMode.TELTANOR_STATUS_STRIP_DEFAULT_MODE, _
                                    TELTANOREnumerations.DATA_FORM_MODE.DATA_FORM_NO_MODE)
        tspStatus = ssManager.ProgressbarPanel
        ssManager.DataAccessModePanel.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the menu and toolbar images and tooltips, fills imgList for the tree, and sets the
    ''' window icon. Must run before SetupTree, whose image keys refer to the named images added
    ''' here.
    ''' </summary>
    Private Sub SetupIcons()

        tsmClearSettings.Image = TELTANORGlobal.GetTELTANORIcon("icoTRASH24").ToBitmap
        tsmShowStatus.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSSTUDENTINFO24").ToBitmap
        tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsmView.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsmAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsmDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsmClearSelection.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap
        tsmReport.Image = GetTELTANORIcon("icoCLIPBOARD24").ToBitmap

        tsbAdd.ToolTipText = "Add [Ctrl+F6]"
        tsbAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsbDelete.ToolTipText = "Delete [Ctrl+F8]"
        tsbDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsbClearSelection.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsbClearSelection.ToolTipText = "Clear[Ctrl+F1]"
        tsbView.ToolTipText = "Retrieve Data [F3]"
        tsbView.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbReport.ToolTipText = "Launch Report [Ctrl + R]"
        tsbReport.Image = GetTELTANORIcon("icoQSSJOBMENU24").ToBitmap
        tsmInspect.Image = GetTELTANORIcon("icoViewReqn_24").ToBitmap
        tsbInspect.Image = GetTELTANORIcon("icoViewReqn_24").ToBitmap
        tsbInspect.ToolTipText = "Inspect [F4]"

        ' NOTE: Icons must be added to the imgList in the same order as the "ModuleTasks" function located on the Server side defines them. (see PG01_FastTask.vb)
        ' accessible at {File>AccessPoints>GetModuleTasks}.  At some point we may want to migrate this order into the XDS and use it to add the icons
        imgList.Images.Add(TELTANORGlobal.GetTELTANORIcon("icoAP24").ToBitmap)
        imgList.Images.Add(TELTANORGlobal.GetTELTANORIcon("icoADDRBOOK24").ToBitmap)

        ' Next, add the node icons for use with the treeView
        imgList.Images.Add("DOCLOCKED", TELTANORGlobal.GetTELTANORIcon("icoDOCLOCKED24").ToBitmap)
        imgList.Images.Add("DOCNOACCESS", TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap)
        imgList.Images.Add("DOCOPTIONS", TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap)
        imgList.Images.Add("DOCRIGHTGREEN", TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap)
        imgList.Images.Add("FOLDERCLOSED", TELTANORGlobal.GetTELTANORIcon("icoFOLDERCLOSED24").ToBitmap)
        imgList.Images.Add("FOLDERMOVETO", TELTANORGlobal.GetTELTANORIcon("icoFOLDERMOVETO24").ToBitmap)
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")


    End Sub

    ''' <summary>
    ''' Single-click mode shows a hand cursor and hot tracking, so nodes look clickable.
    ''' </summary>
    Private Sub SetTreeCursor()
        If singleClickMode Then
            treeAP.Cursor = Cursors.Hand
            treeAP.HotTracking = True
        Else
            treeAP.Cursor = Cursors.Default
            treeAP.HotTracking = False
        End If
    End Sub

    Private Sub RegisterEventDelegates()
        ' .Progress messages are only sent to the statusbar once progress has started
        AddHandler EntryPoint.GLSSCB.StartProgress, AddressOf StartProgressInStatusBar
    End Sub

    ''' <summary>
    ''' Removing before adding keeps exactly one CloseProgress subscription, however many progress
    ''' events arrive.
    ''' </summary>
    Private Sub UpdateProgressinStatusBar(ByVal sender As Object, ByVal progress As Integer, ByVal MSG As String)
        RemoveHandler EntryPoint.GLSSCB.CloseProgress, AddressOf CloseProgressInStatusBar
        AddHandler EntryPoint.GLSSCB.CloseProgress, AddressOf CloseProgressInStatusBar
        ssManager.setProgress(progress)
    End Sub

    ''' <summary>
    ''' Runs once per job: it unsubscribes itself, starts listening to Progress and shows the bar.
    ''' CloseProgressInStatusBar reverses these steps, so the cycle repeats for the next job.
    ''' </summary>
    Private Sub StartProgressInStatusBar(ByVal sender As Object)
        RemoveHandler EntryPoint.GLSSCB.StartProgress, AddressOf StartProgressInStatusBar
        AddHandler EntryPoint.GLSSCB.Progress, AddressOf UpdateProgressinStatusBar
        ssManager.ProgressbarPanel.Visible = True
    End Sub

    ''' <summary>
    ''' Detaching Progress stops updates after the job ends. Re-attaching StartProgress arms the
    ''' display for the next job.
    ''' </summary>
    Private Sub CloseProgressInStatusBar(ByVal sender As Object)
        RemoveHandler EntryPoint.GLSSCB.Progress, AddressOf UpdateProgressinStatusBar
        AddHandler EntryPoint.GLSSCB.StartProgress, AddressOf StartProgressInStatusBar
        ssManager.ProgressbarPanel.Visible = False

    End Sub

    Private Sub SaveSettings()

        ' Clearing skips the single-click setting, the form layout and both grid layouts, so none
        ' of them are saved on this exit.
        If Me.ClearSettingsOnExit Then
            AddSettingsUpdate("", "", "", True, False)
            UpdateSettings()
            Exit Sub
        End If

        If tsmSingleClick.Checked Then
            ' The single-click choice is stored as the text "True" or "False", which LoadSettings
            ' converts back with CBool.
            AddSettingsUpdate("GENERAL", "frmMainSingleClick", "True", "frmMainSingleClick", False)
        Else
            AddSettingsUpdate("GENERAL", "frmMainSingleClick", "False", "frmMainSingleClick", False)
        End If
        UpdateSettings()
        SaveFormSettings(Me)
        ' Each grid is saved in its own Try, so a failure in one does not stop the other.
        Try
            ctlSingleFund.SaveGridSettings()
        Catch ex As Exception

        End Try
        Try
            ctlCrossFund.SaveGridSettings()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadSettings()

        Try
            ' If the stored text cannot be converted, the exception is swallowed and single-click
            ' mode stays off, as initialised.
            singleClickMode = CBool(SettingValue("GENERAL", "frmMainSingleClick", "False"))
            If singleClickMode Then
                tsmSingleClick.Checked = True
            Else
                tsmSingleClick.Checked = False
            End If
        Catch ex As Exception

        End Try
        ' Restores the saved form layout, with 1050 and 680 passed as the size arguments.
        LoadFormSettings(Me, 1050, 680)

    End Sub

    Public Sub TerminateApplication(ByVal sender As Object, ByVal reason As String) Implements TELTANORSystem.TELTANORNetBase.ITerminator.TerminateApplication
        ' Environment.Exit ends the process at once without raising FormClosing, so SaveSettings
        ' does not run on this path.
        System.Environment.Exit(0)
    End Sub

End Class
