' A user control that gathers the settings for merging transfers: district, date, transaction
' code, number range, summary or detail accounts, and up to thirty transaction numbers. On load it
' clears itself, fills the dropdowns, sets whether the district can be changed, and fills in the
' code and date defaults. The fund mode passed to the constructor picks the code and the security
' flag. ValidateData packs the inputs into a MergeTransfer in validate mode and, if that succeeds,
' opens frmMerge with it and the calling link node. ClearScreen repeats the load-time reset but
' does not reload the dropdowns.
Option Explicit On

Imports System.Windows.Forms
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls

Public Class uctlMerge

    ' PROPERTIES

    Public ReadOnly Property FundMode() As FundModes
        Get
            Return _FundMode
        End Get
    End Property

    Public Property CallingLinkNode() As LinkNode
        Get
            Return _LN
        End Get
        Set(ByVal Value As LinkNode)
            _LN = Value
        End Set
    End Property

    ' PRIVATE MEMBER VARIABLES

    Private _FundMode As FundModes
    Private _LN As LinkNode

    ''' <summary>
    ''' Holds the two Key/Description rows for cboSummType; the selected Key ("D" or "S") becomes
    ''' SummaryFlag in ValidateData.
    ''' </summary>
    Private _dtSelectTrans As New DataTable

    ' CONSTRUCTOR 

    Sub New(ByVal pFundMode As FundModes)
        MyBase.New()
        InitializeComponent()
        _FundMode = pFundMode
    End Sub

    'EVENTS

    Private Sub uctlMerge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearControl(Me)
        LoadDropdowns()
        EnableDisableFields()
        If Me.FundMode = FundModes.SingleFund Then
            Me.txtTransCode.Text = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
        Else
            Me.txtTransCode.Text = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
        End If
        Me.dtpDate.Value = GetDefaultDate()
    End Sub

    ' PRIVATE FUNCTIONS

    Private Sub EnableDisableFields()
        ' The district combo is editable only when the multi-district flag for the current fund
        ' mode is set. Otherwise it stays on the current district chosen in LoadDropdowns.
        If Me.FundMode = FundModes.SingleFund Then
            If UserSecurityManager.USERSEC_PG02xx.singleAllowMultiDistrict = True Then
                Me.cboDistrict.Editable = True
            Else
                Me.cboDistrict.Editable = False
            End If
        Else
            If UserSecurityManager.USERSEC_PG02xx.crossAllowMultiDistrict = True Then
                Me.cboDistrict.Editable = True
            Else
                Me.cboDistrict.Editable = False
            End If
        End If
    End Sub

    Private Sub LoadDropdowns()

        With Me.cboDistrict
            .DataSource = EntryPoint.DistrictRecord.DistrictDropdown(EntryPoint.MainForm.CurrentYear, False, True)
            .DisplayMember = "Display"
            .ValueMember = "No"
            .SelectedValue = EntryPoint.MainForm.CurrentDistrict
        End With

        With Me._dtSelectTrans
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim Row As DataRow

            Row = .NewRow
            Row.Item("Key") = "D"
            Row.Item("Description") = "Detail Accounts"
            .Rows.Add(Row)

            Row = .NewRow
            Row.Item("Key") = "S"
            Row.Item("Description") = "Summary Accounts"
            .Rows.Add(Row)
        End With

        With Me.cboSummType
            .Clear()
            .DataSource = Me._dtSelectTrans
            .ValueMember = "Key"
            .DisplayMember = "Description"
            ' Index 0 defaults the choice to Detail Accounts; any error from selecting it is
            ' ignored.
            Try
                .SelectedIndex = 0
            Catch ex As Exception

            End Try
        End With

    End Sub

    ''' <summary>
    ''' Strings are converted implicitly to integers. Example: the fiscal year ends in month 06 and
    ''' it is now September of year 24, so 9 &gt; 6 makes CurYear 25. A district YrNo of 25 returns
    ''' Now, 26 returns the start of fiscal year 26, and 24 returns the end of fiscal year 24.
    ''' </summary>
    Friend Function GetDefaultDate() As Date

        Dim CurMonth As Integer
        Dim CurYear As Integer
        Dim CurFYLastMonth As Integer
        Dim lYearNo As Integer

        CurMonth = Microsoft.VisualBasic.Now.ToString("MM")
        CurYear = Microsoft.VisualBasic.Now.ToString("yy")
        CurFYLastMonth = APPDateCurFY.fy_date_end.ToString("MM")

        If CurMonth > CurFYLastMonth Then
            CurYear = CurYear + 1
        End If

        lYearNo = EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear).YrNo
        If CurYear < lYearNo Then
            Return FiscalYearBegDate(lYearNo.ToString)
        ElseIf CurYear > lYearNo Then
            Return FiscalYearEndDate(lYearNo.ToString)
        Else
            Return Now
        End If

    End Function

    ''' <summary>
    ''' Looks up txtTranNum1 through txtTranNum30 in Panel1 and appends each non-blank one in box
    ''' order, left-padded to six digits ("42" becomes "000042"). Returns Nothing when every box is
    ''' blank. A name with no matching control fails on .Text and is skipped by the empty Catch.
    ''' </summary>
    Private Function GetTransCodes() As String()

        Dim lTransCodes As String()
        lTransCodes = Nothing
        Dim lPtr As Integer = -1
        For I As Integer = 1 To 30
            Dim lTextBox As TELTANORTextBox
            Try
                lTextBox = CType(Panel1.Controls("txtTranNum" & I), TELTANORTextBox)
                If Not String.IsNullOrEmpty(lTextBox.Text) Then
                    lPtr += 1
                    ReDim Preserve lTransCodes(lPtr)
                    lTransCodes(lPtr) = lTextBox.Text.PadLeft(6, "0"c)
                End If
            Catch ex As Exception

            End Try
        Next I
        Return lTransCodes
    End Function

    Friend Sub ValidateData()
        Dim lTran As MergeTransfer = New MergeTransfer

        With lTran
            .District = Me.cboDistrict.SelectedValue.ToString
            Try
                ' A screen value that is not a valid date falls back to ZERO_DATE instead of
                ' stopping validation.
                .UpdateDate = CDate(Me.dtpDate.ValueOnScreen)
            Catch ex As Exception
                .UpdateDate = TELTANORDateTimePicker2.ZERO_DATE
            End Try

            .TransType = Me.txtTransCode.Text

            ' A blank range bound is sent as an empty string; any other value is padded to six
            ' digits, like the transaction numbers.
            If Me.txtRangeStart.Text.Trim = "" Then
                .RangeStart = ""
            Else
                .RangeStart = txtRangeStart.Text.PadLeft(6, "0"c)
            End If

            If Me.txtRangeEnd.Text.Trim = "" Then
                .RangeEnd = ""
            Else
                .RangeEnd = txtRangeEnd.Text.PadLeft(6, "0"c)
            End If

            .SummaryFlag = Me.cboSummType.SelectedValue.ToString
            .UpdateMode = MergeTransfer.UpdateModes.ValidateMode
            .TransNumber = GetTransCodes()
            .Description = Me.txtDescription.Text

            ' On success the transfer opens in a new frmMerge as a blank form; on failure the user
            ' sees the message the transfer object reports.
            If .UpdateTransfer Then
                Dim frm As New frmMerge(DATA_FORM_MODE.BLANK_FORM, lTran, _LN)
                Try
                    frm.Show()
                Catch ex As Exception

                End Try
            Else
                MsgBox(.DBErrorMessage, MsgBoxStyle.OkOnly, "Payroll Transfers")
            End If

        End With

    End Sub

    ''' <summary>
    ''' Errors from clearing or re-enabling fields are swallowed, so the transaction code and
    ''' default date are still reset afterwards.
    ''' </summary>
    Friend Sub ClearScreen()
        Try
            Call ClearControl(Me)
            Call EnableDisableFields()
        Catch ex As Exception

        End Try

        If Me.FundMode = FundModes.SingleFund Then
            Me.txtTransCode.Text = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
        Else
            Me.txtTransCode.Text = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
        End If

        Me.dtpDate.Value = GetDefaultDate()

    End Sub

End Class
