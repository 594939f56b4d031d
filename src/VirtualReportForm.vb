' Provides a base report window that implements the application's data-form contract on a WinForms
' form, plus shared helpers for rows of numbered code-entry text boxes. A constructor stores the
' caller, an optional menu link node and the report request, and that request is what
' CurrDataObject, ID and Equals expose. On Shown the form closes the progress display, runs its
' resize logic so the caption matches the window state, passes a description to the overridable
' DisplayReportInfo, and then raises DataFormShown. ShowForm sets the caller and the mode before
' the window appears, so an override of SetFormMode runs first. Most IDataForm members are empty
' Overridable hooks that derived report forms fill in.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class VirtualReportForm
    Implements ITerminator
    Implements IDataForm
    Implements IEquatable(Of VirtualReportForm)

#Region " Declarations "

    ''' <summary>
    ''' These are the events of the IDataForm contract; the closing, closed and shown handlers below
    ''' and the CurrReportRequest setter raise them.
    ''' </summary>
    Public Event DataFormShown As IDataForm.DataFormShownEventHandler Implements IDataForm.DataFormShown
    Public Event DataFormClosing As IDataForm.DataFormClosingEventHandler Implements IDataForm.DataFormClosing
    Public Event DataFormClosed As IDataForm.DataFormClosedEventHandler Implements IDataForm.DataFormClosed
    Public Event DataObjectDirty As IDataForm.DataObjectDirtyEventHandler Implements IDataForm.DataObjectDirty
    Public Event DataObjectChanged As IDataForm.DataObjectChangedEventHandler Implements IDataForm.DataObjectChanged
    Public Event FormModeChanged As IDataForm.FormModeChangedEventHandler Implements IDataForm.FormModeChanged

    ''' <summary>
    ''' Backing field for IsDirty; writing it through the property raises no event in this class.
    ''' </summary>
    Private _isDirty As Boolean = False

    ''' <summary>
    ''' Menu link node whose text is preferred for captions; it may be Nothing, and then captions
    ''' fall back to the report request.
    ''' </summary>
    Private _currReferenceLinkNode As LinkNode
    ''' <summary>
    ''' Backing field for Mode; assign through the Mode property so that SetFormMode runs.
    ''' </summary>
    Private _mode As DATA_FORM_MODE
    ''' <summary>
    ''' The report shown by this form; it also serves as the data object, the source of ID and the
    ''' basis of Equals.
    ''' </summary>
    Private _currReportRequest As ReportRequest
    ''' <summary>
    ''' Whatever opened the form; set by the constructor and set again by ShowForm.
    ''' </summary>
    Private _currCaller As Object

#End Region

#Region " Constructors "

    ''' <summary>
    ''' A report form must be called with the calling method and the name of the report typically
    ''' aligning with an item in the menu
    ''' </summary>
    ''' <remarks>That item may be a parent in the menu tree</remarks>
    Private Sub New()
        ' Chains to the full constructor with every argument Nothing, so all three stored
        ' references start empty.
        MyClass.New(Nothing, Nothing, Nothing)
    End Sub

    Public Sub New(sender As Object, reportReq As ReportRequest)
        ' With no link node, captions come from the report request's RepName and RepDescription.
        MyClass.New(sender, Nothing, reportReq)
    End Sub

    ''' <summary>
    ''' Stores the three references; an exception in any step is swallowed, so construction always
    ''' completes even if a later assignment was skipped.
    ''' </summary>
    Public Sub New(sender As Object, refNode As LinkNode, reportReq As ReportRequest)
        MyBase.New()

        Try
            ' KeyPreview lets the form's KeyPress handler see keystrokes aimed at child controls
            ' before they do.
            Me.KeyPreview = True

            Me.CurrCaller = sender
            Me.CurrReferenceLinkNode = refNode
            ' The setter raises DataObjectChanged here, but no outside handler can be attached
            ' before the constructor returns.
            Me.CurrReportRequest = reportReq
            CoreRoutines.IsDevMode()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Chooses the title in this order: the link node's trimmed Text, then its trimmed Description,
    ''' then the request's RepName; a blank candidate never overwrites the current title. For
    ''' example, Text "  " with Description "Payroll" gives the title "Payroll".
    ''' </summary>
    Private Sub DisplayLinkNodeInfo()

        If (Me.CurrReferenceLinkNode Is Nothing = False) Then

            Dim caption As String = Trim(Me.CurrReferenceLinkNode.Text)
            If (String.IsNullOrEmpty(caption) = False) Then

                Me.Text = caption
            Else

                caption = Trim(Me.CurrReferenceLinkNode.Description)
                If (String.IsNullOrEmpty(caption) = False) Then

                    Me.Text = caption
                End If
            End If
        Else

            Try
                ' With neither a link node nor a request, the title is left as it is.
                If (Me.CurrReportRequest Is Nothing) Then Exit Sub

                ' Unlike the link node values, RepName is used untrimmed.
                Dim caption As String = Me.CurrReportRequest.RepName
                If (String.IsNullOrEmpty(caption) = False) Then

                    Me.Text = caption
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The setter is private, so code outside the class changes the caller only through the
    ''' constructor or ShowForm.
    ''' </summary>
    Public Property CurrCaller As Object
        Get
            Return Me._currCaller
        End Get
        Private Set(value As Object)
            Me._currCaller = value
        End Set
    End Property

    Public Property CurrReferenceLinkNode As LinkNode
        Get
            Return Me._currReferenceLinkNode
        End Get
        Set(ByVal value As LinkNode)
            Me._currReferenceLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' The setter raises DataObjectChanged on every assignment, even when the same request is
    ''' assigned again.
    ''' </summary>
    Public Property CurrReportRequest As ReportRequest
        Get
            Return Me._currReportRequest
        End Get
        Private Set(value As ReportRequest)
            Me._currReportRequest = value
            ' Raise changed event.
            RaiseEvent DataObjectChanged(Me, System.EventArgs.Empty)
        End Set
    End Property

#End Region

#Region " ITerminator Interface "

    ''' <summary>
    ''' Shows a critical OK-only notice that includes the given reason, then ends the process with
    ''' exit code 0; Environment.Exit does not raise the form's closing events.
    ''' </summary>
    Public Sub TerminateApplication(ByVal sender As Object, ByVal reason As String) Implements ITerminator.TerminateApplication
        ' The two CrLf pairs place the reason on its own line below the heading text.
        MsgBox(String.Format("QSSNETBase is about to terminate this application. {0} The reported cause is:{1}{2}", ControlChars.CrLf, ControlChars.CrLf, reason), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Abortive shutdown notice")
        System.Environment.Exit(0)
    End Sub

#End Region

#Region " IDataForm Interface "

    ''' <summary>
    ''' ClearForm and the hooks that follow it have empty bodies; calling one that a derived form
    ''' has not overridden does nothing.
    ''' </summary>
    Public Overridable Sub ClearForm() Implements IDataForm.ClearForm
    End Sub

    Public Overridable Sub LoadSettings() Implements IDataForm.LoadSettings
    End Sub

    Public Overridable Sub SaveSettings() Implements IDataForm.SaveSettings
    End Sub

    Public Overridable Sub EnableDisableFields() Implements IDataForm.EnableDisableFields
    End Sub

    Public Overridable Sub SetupIcons() Implements IDataForm.SetupIcons
    End Sub

    ''' <summary>
    ''' Both CloseForm overloads just call Close, which raises FormClosing and FormClosed and so
    ''' DataFormClosing and DataFormClosed; the caller argument is ignored.
    ''' </summary>
    Public Overridable Overloads Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    Public Overridable Overloads Sub CloseForm(ByVal caller As Object) Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exposes the report request as the form's data object, so it changes whenever
    ''' CurrReportRequest does.
    ''' </summary>
    Public ReadOnly Property CurrDataObject As Object
        Get
            Return Me.CurrReportRequest
        End Get
    End Property

    ''' <summary>
    ''' The DisplayData overloads do nothing unless a derived form overrides them.
    ''' </summary>
    Public Overridable Overloads Sub DisplayData() Implements IDataForm.DisplayData
    End Sub

    Public Overridable Overloads Sub DisplayData(ByVal data As Object) Implements IDataForm.DisplayData
    End Sub

    ''' <summary>
    ''' The mode passed here is not stored by the base form; only the Mode property updates _mode.
    ''' </summary>
    Public Overridable Overloads Sub DisplayData(ByVal data As Object, ByVal mode As DATA_FORM_MODE) Implements IDataForm.DisplayData
    End Sub

    ''' <summary>
    ''' The GetData overloads are empty hooks; the base form loads nothing itself.
    ''' </summary>
    Public Overridable Sub GetData() Implements IDataForm.GetData
    End Sub

    Public Overridable Sub GetData(ByVal parms As Object) Implements IDataForm.GetData
    End Sub

    ''' <summary>
    ''' Overridable auto-property with no behaviour attached in this class.
    ''' </summary>
    Public Overridable Property HatchColor As Color

    ''' <summary>
    ''' Uses the report's RepName as the form's identity; the value is Nothing when no request is
    ''' set.
    ''' </summary>
    Public ReadOnly Property ID As [String]
        Get
            If (Me.CurrReportRequest Is Nothing = False) Then
                Return Me.CurrReportRequest.RepName
            End If
            Return Nothing
        End Get
    End Property

    Public Property IsDirty As Boolean
        Get
            Return _isDirty
        End Get
        Set(value As Boolean)
            _isDirty = value
        End Set
    End Property

    ''' <summary>
    ''' Every assignment calls the parameterless SetFormMode, so an override reacts even when the
    ''' same mode is assigned again.
    ''' </summary>
    Public Property Mode As DATA_FORM_MODE
        Get
            Return Me._mode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            ' Set value.
            Me._mode = value
            Me.SetFormMode()
        End Set
    End Property

    ''' <summary>
    ''' The SaveData and ValidateData overloads have empty bodies, so unless overridden they return
    ''' False, the Boolean default.
    ''' </summary>
    Public Overridable Overloads Function SaveData() As Boolean Implements IDataForm.SaveData
    End Function

    Public Overridable Overloads Function SaveData(ByVal data As Object) As Boolean Implements IDataForm.SaveData
    End Function

    ''' <summary>
    ''' Called from the Mode setter after _mode is stored, so an override can read the new mode from
    ''' the Mode property.
    ''' </summary>
    Public Overridable Overloads Sub SetFormMode() Implements IDataForm.SetFormMode

    End Sub

    Public Overridable Overloads Sub SetFormMode(ByVal mode As DATA_FORM_MODE) Implements IDataForm.SetFormMode

    End Sub

    ''' <summary>
    ''' The single-argument overload opens the form in BROWSE_MODE.
    ''' </summary>
    Public Overridable Overloads Sub ShowForm(ByVal caller As Object) Implements IDataForm.ShowForm

        Me.ShowForm(caller, DATA_FORM_MODE.BROWSE_MODE)
    End Sub

    Public Overridable Overloads Sub ShowForm(ByVal caller As Object, ByVal mode As DATA_FORM_MODE) Implements IDataForm.ShowForm
        'Set the caller and mode.
        Me.CurrCaller = caller
        ' Mode is set before Show, so on a first show SetFormMode runs before the Load and Shown
        ' handlers.
        Me.Mode = mode

        'See if it was called by a form in the application.
        Dim frm As Form = TryCast(caller, Form)

        'Show the form with or without owner.
        If (frm Is Nothing = False) Then

            ' When opened from a form, that form becomes the owner, so this window stays in front
            ' of it and is minimized and closed along with it.
            Me.Show(frm)
        Else

            ' Any other caller, including Nothing, gets an unowned window.
            Me.Show()
        End If
    End Sub

    Public Overridable Overloads Function ValidateData() As Boolean Implements IDataForm.ValidateData
    End Function

    Public Overridable Overloads Function ValidateData(ByVal data As Object) As Boolean Implements IDataForm.ValidateData
    End Function

#End Region

#Region " IEquatable Interface "

    ''' <summary>
    ''' Two forms are equal when their report requests compare equal under ReportRequest's =
    ''' operator; a Nothing argument is never equal.
    ''' </summary>
    Public Overloads Function Equals(other As VirtualReportForm) As Boolean Implements IEquatable(Of VirtualReportForm).Equals
        If other Is Nothing Then Return False
        Return Me.CurrReportRequest = other.CurrReportRequest
    End Function

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Forwards the WinForms close notifications as the IDataForm events, passing along the
    ''' original sender and event-args objects.
    ''' </summary>
    Private Sub VirtualReportForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RaiseEvent DataFormClosed(sender, e)
    End Sub

    Private Sub VirtualReportForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The same FormClosingEventArgs instance goes to DataFormClosing handlers, so a Cancel
        ' they set is the one the closing form reads.
        RaiseEvent DataFormClosing(sender, e)
    End Sub

    ''' <summary>
    ''' Because KeyPreview is on, every keystroke anywhere in the form calls SetFormDisplayStatus
    ''' with this form and Nothing.
    ''' </summary>
    Private Sub VirtualReportForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Protected Friend and Overridable, so derived forms can replace or extend the load step; the
    ''' base only sets StartPosition to Manual.
    ''' </summary>
    Protected Friend Overridable Sub VirtualReportForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Me.StartPosition = FormStartPosition.Manual
    End Sub

    ''' <summary>
    ''' Sends each resize to one of three overridable hooks according to WindowState; Maximized and
    ''' Normal rebuild the district caption, and Minimized reapplies the link-node or report-name
    ''' title.
    ''' </summary>
    Private Sub VirtualReportForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If (Me.WindowState = FormWindowState.Maximized) Then
            Me.OnFormMaximized(sender, e)
        ElseIf (Me.WindowState = FormWindowState.Minimized) Then
            Me.OnFormMinimized(sender, e)
        Else
            Me.OnFormNormalized(sender, e)
        End If
    End Sub

    Private Sub VirtualReportForm_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Every step before the event sits inside this Try, so DataFormShown is still raised when
        ' one of them fails; a failure only skips the remaining steps.
        Try

            'Always first close the progress
            TELTANORGlobal.CloseProgress()

            'Always reset form
            Me.VirtualReportForm_Resize(sender, e)

            'Always display link node info
            If (Me.CurrReferenceLinkNode Is Nothing = False) Then

                Dim caption As String = Trim(Me.CurrReferenceLinkNode.Text)
                If (String.IsNullOrEmpty(caption) = False) Then

                    Me.DisplayReportInfo(caption)
                Else

                    caption = Trim(Me.CurrReferenceLinkNode.Description)
                    If (String.IsNullOrEmpty(caption) = False) Then

                        Me.DisplayReportInfo(caption)
                    End If
                End If
            Else
                ' With no link node, the request's trimmed RepDescription is used instead of
                ' RepName; if the request is Nothing, this line throws and the empty Catch leaves
                ' no report info shown.
                Dim caption As String = Trim(Me.CurrReportRequest.RepDescription)
                If (String.IsNullOrEmpty(caption) = False) Then

                    Me.DisplayReportInfo(caption)
                End If
            End If
        Catch ex As Exception
        End Try

        'Raise notification of form shown
        RaiseEvent DataFormShown(sender, e)
    End Sub

#End Region

#Region " Virtual Form Events "

    ''' <summary>
    ''' Empty hook that receives the caption or description chosen in the Shown handler; derived
    ''' forms decide how to present it.
    ''' </summary>
    Public Overridable Sub DisplayReportInfo(ByVal str As String)

    End Sub

    ''' <summary>
    ''' A minimized window gets its title from the link node or the report name, not from the
    ''' district caption.
    ''' </summary>
    Public Overridable Sub OnFormMinimized(sender As System.Object, e As System.EventArgs)

        Me.DisplayLinkNodeInfo()
    End Sub

    ''' <summary>
    ''' Builds a caption from the main form's current district and year and passes it, with the link
    ''' node's Text, to SetupFormCaption. If that fails, including when there is no link node, it
    ''' retries with the fixed "Payroll Transfers" text and ten spaces, and ignores a second
    ''' failure.
    ''' </summary>
    Public Overridable Sub OnFormMaximized(sender As System.Object, e As System.EventArgs)

        Try
            Dim frmCaption As String = EntryPoint.DistrictRecord.DisplayDistrict(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear)
            CoreRoutines.SetupFormCaption(Me, Me.CurrReferenceLinkNode.Text, frmCaption)
        Catch ex As Exception

            Try
                CoreRoutines.SetupFormCaption(Me, "Payroll Transfers", "", [Space](10))
            Catch exc As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Has the same body as OnFormMaximized, so normal and maximized windows get the same caption.
    ''' </summary>
    Public Overridable Sub OnFormNormalized(sender As System.Object, e As System.EventArgs)

        Try
            Dim frmCaption As String = EntryPoint.DistrictRecord.DisplayDistrict(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear)
            CoreRoutines.SetupFormCaption(Me, Me.CurrReferenceLinkNode.Text, frmCaption)
        Catch ex As Exception

            Try
                CoreRoutines.SetupFormCaption(Me, "Payroll Transfers", "", [Space](10))
            Catch exc As Exception
            End Try
        End Try
    End Sub

#End Region

#Region " Utilities "

    ''' <summary>
    ''' Normalizes a TELTANORTextBox: empty text and text that IsNumeric rejects are cleared;
    ''' otherwise the text is rewritten by GetFormattedNumericValue with the given length. Senders
    ''' of any other type are ignored.
    ''' </summary>
    Public Shared Sub ValidateNumericValues(ByVal sender As Object, ByVal e As EventArgs, ByVal length As Integer)

        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If (txt Is Nothing = False) Then

            Dim str As String = DirectCast(txt, TextBox).Text
            If (String.IsNullOrEmpty(str)) Then
                DirectCast(txt, TextBoxBase).Clear()
                Exit Sub
            End If

            ' For example, "12a" is cleared, while "12.5" goes on to be formatted.
            If (IsNumeric(str) = False) Then
                DirectCast(txt, TextBoxBase).Clear()
                Exit Sub
            End If

            ' INTEGER boxes pass precision 0; any other content spec passes the box's
            ' MoneyPrecision, for example 2.
            If (txt.ContentSpec = TELTANORTextSpec.INTEGER) Then
                str = [GetFormattedNumericValue](str, 0, length, False)
            Else
                str = [GetFormattedNumericValue](str, txt.MoneyPrecision, length, False)
            End If

            DirectCast(txt, TextBox).Text = str
        End If
    End Sub

    ''' <summary>
    ''' Convenience overload that passes the box's MaxLength as the length, so a box with MaxLength
    ''' 8 is formatted with length 8.
    ''' </summary>
    Public Shared Sub ValidateNumericValues(ByVal sender As Object, ByVal e As EventArgs)

        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If (txt Is Nothing = False) Then

            ValidateNumericValues(txt, e, DirectCast(txt, TextBoxBase).MaxLength)
        End If
    End Sub

    ''' <summary>
    ''' Shuffles codes stored in a series of textboxes enabled for code entry to be sequentially entered in order - filling the blanks
    ''' </summary>
    Public Shared Sub ShuffleCodes(grp As GroupBox, firstTextBox As TELTANORTextBox, noOfTextBoxesInSeries As Integer)

        ' This Static local is shared by every call of this overload and blocks re-entry, for
        ' example when rewriting Text fires handlers that call ShuffleCodes again during the
        ' loops. Each overload has its own separate flag.
        Static isActive As Boolean = False

        If (isActive) Then Exit Sub
        If (grp Is Nothing) Then Exit Sub
        If (grp.Controls Is Nothing) Then Exit Sub

        Try
            isActive = True

            'Derive the actual name of the control group this text box control is in
            Dim cnt As Integer = 1
            ' Derives the prefix from the first box's name: "txtCode_1" has its last "_" at 7,
            ' giving "txtCode_", and the loops then look up "txtCode_1" through "txtCode_N". A
            ' name with no underscore gives pos -1 and an empty prefix, so the loops look up "1",
            ' "2" and so on.
            Dim desName As String = firstTextBox.Name
            Dim pos As Integer = desName.LastIndexOf("_")
            desName = desName.Substring(0, pos + 1)

            'First of all extract the originally populated codes in the series of textboxes and stick them into an array of strings
            '------------------------------------------------------------------------------------------------------------------------
            Dim tempTextBox As TELTANORTextBox = Nothing
            ' Holds at most one entry per box; slots not filled by the first pass stay Nothing.
            Dim strTemp() As String = New String(noOfTextBoxesInSeries - 1) {}
            Dim cntTemp As Integer = 0
            Dim firstEmptyTextBox As Integer
            Dim strCode As String

            For cnt = 1 To noOfTextBoxesInSeries

                ' Looks the box up by name among the group's direct child controls; a missing name
                ' yields Nothing, the next line throws, and the empty Catch ends the shuffle.
                tempTextBox = CType(grp.Controls.Item(desName & cnt.ToString), TELTANORTextBox)
                strCode = Trim(tempTextBox.Text)

                If (String.IsNullOrEmpty(strCode) = False) Then

                    ' Stores the untrimmed text, although the blank test uses the trimmed value.
                    strTemp(cntTemp) = tempTextBox.Text
                    cntTemp += 1
                End If
            Next

            'Next of all store the populated codes among the controls left to right and track the first empty one
            '---------------------------------------------------------------------------------------------------
            firstEmptyTextBox = 0

            ' The second pass writes the compacted codes back in order; slots past the last code
            ' hold Nothing, which empties those boxes. For example, A, blank, B, blank becomes A,
            ' B, blank, blank.
            For cnt = 1 To noOfTextBoxesInSeries

                tempTextBox = CType(grp.Controls.Item(desName & cnt.ToString), TELTANORTextBox)
                tempTextBox.Text = strTemp(cnt - 1)

                ' Records the 1-based index of the first blank box, 3 in the example above; it
                ' stays 0 when every box holds a code.
                If (firstEmptyTextBox <= 0) Then

                    If (String.IsNullOrEmpty(Trim(tempTextBox.Text)) = True) Then

                        firstEmptyTextBox = cnt
                    End If
                End If
            Next

        Catch ex As Exception
        Finally
            ' The Finally clears the flag even after an exception, so later calls are not blocked.
            isActive = False
        End Try
    End Sub

    ''' <summary>
    ''' Shuffles codes stored in a series of textboxes enabled for code entry to be sequentially entered in order - filling the blanks
    ''' </summary>
    Public Shared Sub ShuffleCodes(pnl As TELTANORPanel, firstTextBox As TELTANORTextBox, noOfTextBoxesInSeries As Integer)

        ' Runs the same two passes as the GroupBox version but searches a TELTANORPanel's
        ' controls; its Static flag is independent of the other overloads.
        Static isActive As Boolean = False

        If (isActive) Then Exit Sub
        If (pnl Is Nothing) Then Exit Sub
        If (pnl.Controls Is Nothing) Then Exit Sub

        Try
            isActive = True

            'Derive the actual name of the control group this text box control is in
            Dim cnt As Integer = 1
            Dim desName As String = firstTextBox.Name
            Dim pos As Integer = desName.LastIndexOf("_")
            desName = desName.Substring(0, pos + 1)

            'First of all extract the originally populated codes in the series of textboxes and stick them into an array of strings
            '------------------------------------------------------------------------------------------------------------------------
            Dim strTemp() As String = New String(noOfTextBoxesInSeries - 1) {}
            Dim cntTemp As Integer = 0
            Dim firstEmptyTextBox As Integer
            Dim strCode As String

            For cnt = 1 To noOfTextBoxesInSeries

                Dim tempTextBox As TELTANORTextBox = CType(pnl.Controls.Item(desName & cnt.ToString), TELTANORTextBox)

                strCode = Trim(tempTextBox.Text)

                If (String.IsNullOrEmpty(strCode) = False) Then

                    strTemp(cntTemp) = tempTextBox.Text
                    cntTemp += 1
                End If
            Next

            'Next of all store the populated codes among the controls left to right and track the first empty one
            '---------------------------------------------------------------------------------------------------
            firstEmptyTextBox = 0

            For cnt = 1 To noOfTextBoxesInSeries

                Dim theTextBox As TELTANORTextBox = CType(pnl.Controls.Item(desName & cnt.ToString), TELTANORTextBox)
                theTextBox.Text = strTemp(cnt - 1)

                If (firstEmptyTextBox <= 0) Then

                    If (String.IsNullOrEmpty(Trim(theTextBox.Text)) = True) Then

                        firstEmptyTextBox = cnt
                    End If
                End If
            Next

        Catch ex As Exception
        Finally
            isActive = False
        End Try
    End Sub

    ''' <summary>
    ''' Shuffles codes stored in a series of textboxes enabled for code entry to be sequentially entered in order - filling the blanks
    ''' </summary>
    Public Shared Sub ShuffleCodes(grp As GroupBox, name As String, noOfTextBoxesInSeries As Integer)

        ' Takes the prefix from any box name in the series, for example "txtCode_2"; the name
        ' parameter is ByVal, so cutting it down to the prefix does not change the caller's
        ' string.
        Static isActive As Boolean = False

        If (isActive) Then Exit Sub
        If (grp Is Nothing) Then Exit Sub
        If (grp.Controls Is Nothing) Then Exit Sub

        Try
            isActive = True

            'Derive the actual name of the control group this text box control is in
            Dim pos As Integer = name.LastIndexOf("_")
            ' With a name such as "txtCode_2", this leaves "txtCode_", the same prefix the
            ' firstTextBox overloads derive.
            name = name.Substring(0, pos + 1)

            'First of all extract the originally populated codes in the series of textboxes and stick them into an array of strings
            '------------------------------------------------------------------------------------------------------------------------
            Dim tempTextBox As TELTANORTextBox = Nothing
            Dim strTemp() As String = New String(noOfTextBoxesInSeries - 1) {}
            Dim cntTemp As Integer = 0
            Dim cnt As Integer = 1
            Dim firstEmptyTextBox As Integer
            Dim strCode As String

            For cnt = 1 To noOfTextBoxesInSeries

                tempTextBox = CType(grp.Controls.Item(name & cnt.ToString), TELTANORTextBox)
                strCode = Trim(tempTextBox.Text)

                If (String.IsNullOrEmpty(strCode) = False) Then

                    strTemp(cntTemp) = tempTextBox.Text
                    cntTemp += 1
                End If
            Next

            'Next of all store the populated codes among the controls left to right and track the first empty one
            '---------------------------------------------------------------------------------------------------
            firstEmptyTextBox = 0

            For cnt = 1 To noOfTextBoxesInSeries

                tempTextBox = CType(grp.Controls.Item(name & cnt.ToString), TELTANORTextBox)
                tempTextBox.Text = strTemp(cnt - 1)

                If (firstEmptyTextBox <= 0) Then

                    If (String.IsNullOrEmpty(Trim(tempTextBox.Text)) = True) Then

                        firstEmptyTextBox = cnt
                    End If
                End If
            Next

        Catch ex As Exception
        Finally
            isActive = False
        End Try
    End Sub

    ''' <summary>
    ''' Shuffles codes stored in a series of textboxes enabled for code entry to be sequentially entered in order - filling the blanks
    ''' </summary>
    Public Shared Sub ShuffleCodes(pnl As TELTANORPanel, name As String, noOfTextBoxesInSeries As Integer)

        ' Panel counterpart of the name-based overload, with its own re-entry flag.
        Static isActive As Boolean = False

        If (isActive) Then Exit Sub
        If (pnl Is Nothing) Then Exit Sub
        If (pnl.Controls Is Nothing) Then Exit Sub

        Try
            isActive = True

            'Derive the actual name of the control group this text box control is in
            Dim cnt As Integer = 1
            Dim pos As Integer = name.LastIndexOf("_")
            ' Reduces the supplied name to its prefix in the same way as the other overloads
            ' before any lookup.
            name = name.Substring(0, pos + 1)

            'First of all extract the originally populated codes in the series of textboxes and stick them into an array of strings
            '------------------------------------------------------------------------------------------------------------------------
            Dim strTemp() As String = New String(noOfTextBoxesInSeries - 1) {}
            Dim cntTemp As Integer = 0
            Dim firstEmptyTextBox As Integer
            Dim strCode As String

            For cnt = 1 To noOfTextBoxesInSeries

                Dim tempTextBox As TELTANORTextBox = CType(pnl.Controls.Item(name & cnt.ToString), TELTANORTextBox)

                strCode = Trim(tempTextBox.Text)

                If (String.IsNullOrEmpty(strCode) = False) Then

                    strTemp(cntTemp) = tempTextBox.Text
                    cntTemp += 1
                End If
            Next

            'Next of all store the populated codes among the controls left to right and track the first empty one
            '---------------------------------------------------------------------------------------------------
            firstEmptyTextBox = 0

            For cnt = 1 To noOfTextBoxesInSeries

                Dim theTextBox As TELTANORTextBox = CType(pnl.Controls.Item(name & cnt.ToString), TELTANORTextBox)
                theTextBox.Text = strTemp(cnt - 1)

                If (firstEmptyTextBox <= 0) Then

                    If (String.IsNullOrEmpty(Trim(theTextBox.Text)) = True) Then

                        firstEmptyTextBox = cnt
                    End If
                End If
            Next

        Catch ex As Exception
        Finally
            isActive = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks contents of textboxes for duplicate entries
    ''' </summary>
    Public Shared Function CheckDuplicateCodes(grp As GroupBox, firstTextBox As TELTANORTextBox, noOfTextBoxesInSeries As Integer) As Boolean

        ' Scans boxes 1 to N in order and returns True at the first trimmed, non-blank code
        ' already seen, focusing that box; blank boxes are skipped, so they never count as
        ' duplicates.
        If (grp Is Nothing) Then Return False
        If (grp.Controls Is Nothing) Then Return False

        ' An exception inside this Try, such as a missing box name, ends the function with the
        ' Boolean default False.
        Try
            Dim desName As String = firstTextBox.Name
            Dim pos As Integer = desName.LastIndexOf("_")
            desName = desName.Substring(0, pos + 1)
            Dim codes As String() = Nothing
            Dim codeCount As Integer = 0

            For cnt As Integer = 1 To noOfTextBoxesInSeries

                Dim txt As TELTANORTextBox = CType(grp.Controls.Item(desName & cnt.ToString), TELTANORTextBox)
                Dim code As String = Trim(txt.Text)

                If (String.IsNullOrEmpty(code) = False) Then

                    ' Array.IndexOf uses ordinary case-sensitive string equality. For example,
                    ' "A1", blank, " A1 " gives a match at box 3, because both values trim to
                    ' "A1"; "a1" would not match.
                    If (codes Is Nothing = False AndAlso Array.IndexOf(codes, code) >= 0) Then

                        Try
                            ' Focus sits in its own Try, so a failure to focus still returns True.
                            txt.Focus()
                        Catch ex As Exception
                        End Try

                        Return True
                    End If

                    ' Grows the array by one slot for each code kept, so it only ever holds
                    ' distinct codes seen so far.
                    ReDim Preserve codes(codeCount)
                    codes(codeCount) = code
                    codeCount += 1
                End If
            Next

            Return False
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Checks contents of textboxes for duplicate codes
    ''' </summary>
    Public Shared Function CheckDuplicateCodes(pnl As TELTANORPanel, firstTextBox As TELTANORTextBox, noOfTextBoxesInSeries As Integer) As Boolean

        ' Panel counterpart of the GroupBox check, with the same order, trimming and focus
        ' behaviour.
        If (pnl Is Nothing) Then Return False
        If (pnl.Controls Is Nothing) Then Return False

        Try
            Dim desName As String = firstTextBox.Name
            Dim pos As Integer = desName.LastIndexOf("_")
            desName = desName.Substring(0, pos + 1)
            Dim codes As String() = Nothing
            Dim codeCount As Integer = 0

            For cnt As Integer = 1 To noOfTextBoxesInSeries

                ' Box names follow the prefix-plus-number pattern derived from firstTextBox, for
                ' example "txtCode_1" through "txtCode_N".
                Dim txt As TELTANORTextBox = CType(pnl.Controls.Item(desName & cnt.ToString), TELTANORTextBox)
                Dim code As String = Trim(txt.Text)

                If (String.IsNullOrEmpty(code) = False) Then

                    If (codes Is Nothing = False AndAlso Array.IndexOf(codes, code) >= 0) Then

                        Try
                            txt.Focus()
                        Catch ex As Exception
                        End Try

                        Return True
                    End If

                    ReDim Preserve codes(codeCount)
                    codes(codeCount) = code
                    codeCount += 1
                End If
            Next

            Return False
        Catch ex As Exception
        End Try
    End Function

#End Region
End Class
