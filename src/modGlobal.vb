Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' Helpers and globals shared by the forms: status line, clearing, record splitting, dates,
''' account-class parts and grid columns.
''' </summary>
Public Module modGlobal

    ''' <summary>The warrant list last shown by frmViewWarrants, re-shown by frmWarrantGrid.</summary>
    Public _Warrant_DataTable As New DataTable
    Public _LastSelectedWarrant As String = ""
    ''' <summary>Set by frmManualNumber when the user types a transaction number.</summary>
    Public _SetManualNumber As String = ""
    Public _ManualNumEntered As Boolean = False
    ''' <summary>Accounts entered or looked up during this session.</summary>
    Public GlobalAccountList As New List(Of String)

    ''' <summary>Shows the message in the first label of the form's status strip ("" clears it).</summary>
    Public Sub SetFormDisplayStatus(target As Control, Optional message As String = Nothing)
        If target Is Nothing Then Exit Sub
        Dim frm As Control = target.FindForm()
        If frm Is Nothing Then frm = target
        For Each ss As StatusStrip In frm.Controls.OfType(Of StatusStrip)()
            If ss.Items.Count > 0 Then
                If message Is Nothing Then
                    ss.Items(0).Text = ""
                Else
                    ss.Items(0).Text = message
                End If
                ss.Refresh()
                Exit Sub
            End If
        Next
    End Sub

    Public Sub ClearForm(frm As Form)
        ClearControl(frm)
    End Sub

    ''' <summary>Empties the text boxes and date pickers and unticks the check boxes inside ctl; lists and grids keep their rows.</summary>
    Public Sub ClearControl(ctl As Control)
        For Each child As Control In ctl.Controls
            If TypeOf child Is TELTANORDateTimePicker2 Then
                DirectCast(child, TELTANORDateTimePicker2).ClearDate()
            ElseIf TypeOf child Is TextBoxBase Then
                DirectCast(child, TextBoxBase).Clear()
            ElseIf TypeOf child Is CheckBox Then
                DirectCast(child, CheckBox).Checked = False
            End If
            If child.HasChildren Then ClearControl(child)
        Next
    End Sub

    ''' <summary>Cuts the cached reply text into records of recordSize characters; element 0 is Nothing when there are none.</summary>
    Public Function SplitRecords(records As String(), recordSize As Integer) As String()
        Dim result As New List(Of String)
        If records IsNot Nothing AndAlso recordSize > 0 Then
            For Each chunk As String In records
                If chunk Is Nothing Then Continue For
                For pos As Integer = 0 To chunk.Length - recordSize Step recordSize
                    result.Add(chunk.Substring(pos, recordSize))
                Next
            Next
        End If
        If result.Count = 0 Then Return New String() {Nothing}
        Return result.ToArray()
    End Function

#Region " Dates "

    Public Function isZeroDate(d As Date) As Boolean
        Return d.Date <= TELTANORDateTimePicker2.ZERO_DATE.Date
    End Function

    ''' <summary>Two-digit year to four digits (00-49 are 20xx).</summary>
    Public Function getFullYear(yy As String) As String
        Dim y As Integer = CInt(Val(yy))
        If y < 50 Then
            y += 2000
        ElseIf y < 100 Then
            y += 1900
        End If
        Return y.ToString("0000")
    End Function

    Public Function getMMDDYYYYDateFromDate(d As Date) As String
        If isZeroDate(d) Then Return ""
        Return d.ToString("MM/dd/yyyy")
    End Function

    Public Function getCCYYMMDDStringFromDate(d As Date) As String
        If isZeroDate(d) Then Return "00000000"
        Return d.ToString("yyyyMMdd")
    End Function

    Public Function getFormattedMMDDYYfromDate(d As Date) As String
        Return d.ToString("MM/dd/yy")
    End Function

    ''' <summary>The date in the text, or the zero date when there is none.</summary>
    Public Function StringToDate(s As String) As Date
        Dim d As Date
        If Date.TryParse(s, d) Then Return d
        Return TELTANORDateTimePicker2.ZERO_DATE
    End Function

    ''' <summary>Last day of fiscal year yearNo (two digits): the year takes the number of the year it ends in.</summary>
    Public Function FiscalYearEndDate(yearNo As String) As Date
        Return New Date(CInt(getFullYear(yearNo)), APPDateCurFY.fy_date_end.Month, APPDateCurFY.fy_date_end.Day)
    End Function

    Public Function FiscalYearBegDate(yearNo As String) As Date
        Return FiscalYearEndDate(yearNo).AddYears(-1).AddDays(1)
    End Function

    Public Function InCurrentFiscalYear(d As Date, year As String) As Boolean
        Return d.Date >= FiscalYearBegDate(year) AndAlso d.Date <= FiscalYearEndDate(year)
    End Function

    ''' <summary>Today when it lies in the district's fiscal year, else that year's first or last day.</summary>
    Public Function GetDefaultDate(district As GLDSYS.DISTRICT) As Date
        If Now.Date < FiscalYearBegDate(district.YrNo) Then Return FiscalYearBegDate(district.YrNo)
        If Now.Date > FiscalYearEndDate(district.YrNo) Then Return FiscalYearEndDate(district.YrNo)
        Return Now.Date
    End Function

#End Region

#Region " Text "

    Public Function FormatSSN(ssn As String) As String
        Dim digits As String = Trim(ssn).PadRight(9)
        Return digits.Substring(0, 3) & "-" & digits.Substring(3, 2) & "-" & digits.Substring(5, 4)
    End Function

    ''' <summary>The number with precision decimals, right-aligned in length characters (no thousands separators unless flag).</summary>
    Public Function GetFormattedNumericValue(value As String, precision As Integer, length As Integer, flag As Boolean) As String
        Dim fmt As String
        If flag Then
            fmt = "#,##0"
        Else
            fmt = "0"
        End If
        If precision > 0 Then fmt &= "." & New String("0"c, precision)
        Dim text As String = CDec(value).ToString(fmt)
        If length > 0 AndAlso text.Length < length Then text = text.PadLeft(length)
        Return text
    End Function

#End Region

#Region " Account classes "

    ''' <summary>Prepares an account control for entry in the district's account structure.</summary>
    Public Sub SetUpAccountDataEntry(ctl As TELTANORAccountClass, district As GLDSYS.DISTRICT)
        ctl.Tag = district
        ctl.MaxLength = 60
    End Sub

    Public Sub SetUpAccountLookup(ctl As TELTANORAccountClass, flag As Boolean)
        SetUpAccountDataEntry(ctl, EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
    End Sub

    ''' <summary>Sets up the grid's account editing control for the current district.</summary>
    Public Sub LoadGridAccountClass(ctl As TELTANORAccountClass)
        SetUpAccountDataEntry(ctl, EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
    End Sub

    Public Sub AddAccountToGlobalAccountList(acct As String, district As GLDSYS.DISTRICT)
        If String.IsNullOrEmpty(acct) Then Exit Sub
        If Not GlobalAccountList.Contains(acct.Trim) Then GlobalAccountList.Add(acct.Trim)
    End Sub

    Public Function GetFundPartOfAccountClass(acct As String, district As GLDSYS.DISTRICT) As String
        Return Mid(acct & "", district.FundStart, district.FundLength)
    End Function

    Public Function GetObjectPartOfAccountClass(acct As String, district As GLDSYS.DISTRICT) As String
        Return Mid(acct & "", district.ObjectStart, district.ObjectLength)
    End Function

#End Region

#Region " Grids and data "

    ''' <summary>Ties the grid's account columns to the current district.</summary>
    Public Sub SetupGridAcct(grid As TELTANORGridNET)
        grid.GlobalGLDSYSDistrict = EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear)
    End Sub

    ''' <summary>Money cells: two decimals with thousands separators.</summary>
    Public Sub SetupGridAmount(grid As TELTANORGridNET)
        With grid.GlobalMoneyTextBox
            .MoneyPrecision = 2
            .DisplayCommas = True
            .AllowNegativeNumbers = True
        End With
    End Sub

    Public Function CreateColumn(name As String, header As String, dataProperty As String, tag As String, width As Integer,
                                 isReadOnly As Boolean, visible As Boolean, resizable As Boolean,
                                 cellAlign As DataGridViewContentAlignment, headerAlign As DataGridViewContentAlignment,
                                 isNumeric As Boolean, format As String, unused As Boolean,
                                 sortMode As DataGridViewColumnSortMode) As DataGridViewColumn
        Dim col As New DataGridViewTextBoxColumn
        col.Name = name
        col.HeaderText = header
        col.DataPropertyName = dataProperty
        col.Tag = tag
        col.Width = width
        col.ReadOnly = isReadOnly
        col.Visible = visible
        If resizable Then
            col.Resizable = DataGridViewTriState.True
        Else
            col.Resizable = DataGridViewTriState.False
        End If
        col.DefaultCellStyle.Alignment = cellAlign
        col.HeaderCell.Style.Alignment = headerAlign
        If isNumeric Then col.ValueType = GetType(Decimal)
        col.DefaultCellStyle.Format = format
        col.SortMode = sortMode
        Return col
    End Function

    ''' <summary>Commits pending edits of every row, so changed rows carry their new values.</summary>
    Public Sub DataSetForceChangedRowsToUpdate(ds As DataSet)
        If ds Is Nothing Then Exit Sub
        For Each t As DataTable In ds.Tables
            For Each r As DataRow In t.Rows
                If r.HasVersion(DataRowVersion.Proposed) Then r.EndEdit()
            Next
        Next
    End Sub

#End Region

End Module
