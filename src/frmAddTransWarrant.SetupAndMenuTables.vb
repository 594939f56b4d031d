' Sets up the add-payroll-transfer form: the window caption, the column layout of the main grid,
' the menu and toolbar icons, and the templates for two fixed-width text menus, one for paylines
' and one for accounts. The nested column classes turn one value each into a field of exactly
' TotalLength characters, chosen by the column's content spec. A row joins its columns into one
' line of text. A table grows by cloning its last row, or its template row when it is empty. The
' Init routines must therefore set the templates before rows are cloned into an empty table. Grid
' columns are added in a fixed order, because some are renamed through their position.
Imports System.ComponentModel
Imports TELTANOR.ClassEnhancements
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.SaveCustomSettings
Imports TELTANORSystem.TELTANORNetShared

Partial Public Class frmAddTransWarrant
    Inherits Form

#Region " Setup routines "
    ''' <summary>
    ''' The caption is set only when a current district is chosen; with a blank district the caption
    ''' is left as it was. Any failure in the district lookup still gives a caption, built from the
    ''' user's district number followed by " - NO NAME".
    ''' </summary>
    Private Sub setupFormCaption()
        If MainForm.CurrentDistrict.Trim <> "" Then
            Try
                Dim DistrictDescription As String = DistrictRecord.DisplayDistrict(MainForm.CurrentDistrict, MainForm.CurrentYear)
                CoreRoutines.SetupFormCaption(Me, "Add Payroll Transfer", DistrictDescription, "TELTANOR/OASIS")
            Catch ex As Exception
                CoreRoutines.SetupFormCaption(Me, "Add Payroll Transfer", TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End If
    End Sub

    Private Sub FormatMainGrid() 'Format Grid
        With grdMain
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            ' Courier New is a fixed-width font, so every character in a cell takes the same width
            ' and text lines up by column.
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            'Assuming like a spreadsheet, that you can only add via typing a new value? 
            'However, you don't add via keystrokes on the bottom row, so there is no real point in allowing this.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Line is added first, so it sits at index 0. The later renames through Columns(1),
            ' Columns(2) and Columns(4) depend on this exact order of adds.
            .Columns.Add(CreateColumn("Line", "Line", "Line", "Ln", 25, True, True, True, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft, False, "", True, DataGridViewColumnSortMode.NotSortable))
            .Columns("Line").DataPropertyName = "gLine" 'Without this, these columns will not display.

            'This just shoves in a standard lookup columns with an ellipsis button. TELTANORGridNet just shifts things around a little. 
            'It has a hook for your own sub, if you put one in (see the class for details) 
            'We could look this up live as well, but then we have to change the gLine to look up each time.
            .Columns.Add(_LookupCol)
            ' The lookup column is named through its position right after it is added. From here
            ' on it is reached by name, so the name has to be set before any access by name.
            .Columns(1).Name = "AcctLookup"
            .Columns(1).HeaderText = ""
            .Columns("AcctLookup").Width = 25
            .Columns("AcctLookup").ReadOnly = False
            .Columns("AcctLookup").Visible = True
            .Columns("AcctLookup").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Called after the lookup column exists and before the account column is added; moving
            ' the call changes which columns are present when it runs.
            SetupGridAcct(grdMain)

            .Columns.Add(_AcctCol)
            .Columns(2).Name = "Account"
            ' The header comes from the account title of the current district and year, so it
            ' changes with the district instead of being fixed.
            .Columns(2).HeaderText = DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear).AcctTitle
            .Columns("Account").Width = 400
            .Columns("Account").ReadOnly = False
            .Columns("Account").Visible = True
            .Columns("Account").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Account").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Account").DataPropertyName = "gAcct"

            SetupGridAmount(grdMain)

            ' If nothing else adds a column in between, AdjGross lands at index 3. That is why the
            ' percent column added next is reached as Columns(4).
            .Columns.Add(CreateColumn("AdjGross", "Adj Gross", "AdjGross", " ", 80, False, True, True, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft, True, "0.00", True, DataGridViewColumnSortMode.NotSortable))
            .Columns("AdjGross").DataPropertyName = "gAdjGross"

            .Columns.Add(_PercentCol)
            ' Columns(4) is the percent column only while exactly four columns come before it.
            ' Adding or removing any earlier column, including one added by the setup calls above,
            ' would rename and restyle the wrong column.
            .Columns(4).Name = "Percent"
            .Columns(4).HeaderText = "Percent"
            .Columns("Percent").Width = 80
            .Columns("Percent").ReadOnly = False
            .Columns("Percent").Visible = True
            .Columns("Percent").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Percent").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Runs after every column is added, under a key specific to this grid, so whatever it
            ' applies finds all the columns in place.
            LoadGridSettings(grdMain, True, True, , "frmAddTransWarrantGrid")

        End With
    End Sub

    ''' <summary>
    ''' Each menu item and its toolbar twin get the same icon name, so both entries look alike. The
    ''' bracketed keys in the tooltips are only text; nothing here binds those keys.
    ''' </summary>
    Private Sub SetupIcons()
        'Working on making uniform icons for all screens
        mnuProcess.ToolTipText = "Process"
        mnuProcess.Image = TELTANORGlobal.GetTELTANORIcon("icoWORKSTATIONDOWNLOAD24").ToBitmap
        mnuExit.ToolTipText = "Close [F12]"
        mnuExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        mnuShowHistory.ToolTipText = "Show Offset"
        mnuShowHistory.Image = TELTANORGlobal.GetTELTANORIcon("icoBOOK24").ToBitmap
        mnuAddAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        mnuDeleteAcct.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        mnuFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        mnuNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        mnuPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        mnuLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap

        'General Processing
        tsbProcess.ToolTipText = "Process [F3]"
        tsbProcess.Image = TELTANORGlobal.GetTELTANORIcon("icoWORKSTATIONDOWNLOAD24").ToBitmap
        tsbExit.ToolTipText = "Close [F12]"
        tsbExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbShowHistory.ToolTipText = "Show Offset [F8]"
        tsbShowHistory.Image = TELTANORGlobal.GetTELTANORIcon("icoBOOK24").ToBitmap
        tsbAddAccount.ToolTipText = "Add Account [Ctrl + Shift + F6]"
        tsbAddAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsbDeleteAcct.ToolTipText = "Delete Account [Ctrl + F7]"
        tsbDeleteAcct.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsbFirst.ToolTipText = "First"
        tsbFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsbNext.ToolTipText = "Next"
        tsbNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsbPrevious.ToolTipText = "Previous"
        tsbPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsbLast.ToolTipText = "Last"
        tsbLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap

        'Replicating accounts
        mnuCopyAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoCOPY124").ToBitmap
        tsbCopyAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoCOPY124").ToBitmap
        tsbCopyAccount.ToolTipText = "Copy Account Class [Ctrl + Shift + C]"
        mnuPasteAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoPASTE24").ToBitmap
        tsbPasteAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoPASTE24").ToBitmap
        tsbPasteAccount.ToolTipText = "Paste Account Class [Ctrl + Shift + V]"
        mnuNextAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoReferReqn_24").ToBitmap
        tsbNextAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoReferReqn_24").ToBitmap
        tsbNextAccount.ToolTipText = "Next Payline With Account [Ctrl + Shift + N]"

        ' The form's own icon comes from the same icon source as the buttons.
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub

    ''' <summary>
    ''' The payline template has four columns, 5, 4, 6 and 6 characters wide; aryCols(3) declares an
    ''' upper bound of 3, which gives four slots. A rendered row is 21 characters of fields plus one
    ''' space after each field, 25 in all. Position is NumericInt32, so a value of 42 shows as
    ''' "000042". AddClonedRow copies this template when the table is empty, so this must run before
    ''' rows are added that way.
    ''' </summary>
    Private Sub InitPayLineMenuTable()
        With currPayLineMenuTable
            Dim col As PayLineMenuColumn = Nothing
            Dim aryCols(3) As PayLineMenuColumn
            col = New PayLineMenuColumn("Seq", TELTANOREnumerations.TELTANORTextSpec.Alpha, 5) : aryCols(0) = col
            col = New PayLineMenuColumn("Type", TELTANOREnumerations.TELTANORTextSpec.Alpha, 4) : aryCols(1) = col
            col = New PayLineMenuColumn("Position", TELTANOREnumerations.TELTANORTextSpec.NumericInt32, 6) : aryCols(2) = col
            col = New PayLineMenuColumn("Pay-Sch", TELTANOREnumerations.TELTANORTextSpec.Alpha, 6) : aryCols(3) = col
            .TemplateRow = New PayLineMenuRow(aryCols, "template")
        End With
    End Sub

    ''' <summary>
    ''' The account template has two columns, 60 and 15 wide, so a rendered row is 75 characters
    ''' plus two separator spaces. Amount is declared Alpha, so its value goes through the text
    ''' branch of ToString and is never reformatted with decimals.
    ''' </summary>
    Private Sub InitAccountMenuTable()
        With currAccountMenuTable
            Dim col As AccountMenuColumn = Nothing
            Dim aryCols(1) As AccountMenuColumn
            col = New AccountMenuColumn("Account", TELTANOREnumerations.TELTANORTextSpec.Alpha, 60) : aryCols(0) = col
            col = New AccountMenuColumn("Amount", TELTANOREnumerations.TELTANORTextSpec.Alpha, 15) : aryCols(1) = col
            .TemplateRow = New AccountMenuRow(aryCols, "template")
        End With
    End Sub
 
#End Region

    'Payline Menu Family
    Public Class PayLineMenuColumn : Implements ICloneable

        ''' <summary>
        ''' The shorter constructors pass Nothing as the value, and 0 decimals for this one, into
        ''' the full constructor. A column made this way renders as blanks until its value is set.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal spec As TELTANOREnumerations.TELTANORTextSpec, ByVal totalLength As Integer)
            Me.New(name, Nothing, spec, totalLength, 0)
        End Sub

        Public Sub New(ByVal name As String, ByVal spec As TELTANOREnumerations.TELTANORTextSpec, ByVal totalLength As Integer, ByVal noOfDecimals As Integer)
            Me.New(name, Nothing, spec, totalLength, noOfDecimals)
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object, ByVal spec As TELTANOREnumerations.TELTANORTextSpec, ByVal _
                        totalLength As Integer, ByVal noOfDecimals As Integer)
            Me.Name = name
            Me.Value = value
            Me.ContentSpec = spec
            Me.TotalLength = totalLength
            Me.NoOfDecimals = noOfDecimals
        End Sub

        Public Name As String
        Public Value As Object
        Public ContentSpec As TELTANOREnumerations.TELTANORTextSpec

        ''' <summary>
        ''' Read only by the NumericInt32 branch of ToString: when set, a zero value renders as
        ''' blanks instead of zeros.
        ''' </summary>
        Public InterpretZeroAsNull As Boolean
        ''' <summary>
        ''' The default padding is a single space. Only the Alpha branch pads with it; the other
        ''' branches always pad with a space.
        ''' </summary>
        Public PaddingChar As Char = CChar(Space(1))
        Public NoOfDecimals As Integer
        Public TotalLength As Integer
        Public Tag As Object
        ''' <summary>
        ''' AddColumn sets this to the column's slot in its row.
        ''' </summary>
        Public Index As Integer

        ''' <summary>
        ''' Every branch starts from TotalLength spaces. A Nothing value, a spec with no branch, or
        ''' a date that isZeroDate flags therefore gives a blank field of full width.
        ''' </summary>
        Public Overrides Function ToString() As String
            If Value Is Nothing Then
                Return Space(TotalLength)
            Else
                Dim valString As String = Space(TotalLength)
                If ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Alpha Then
                    valString = GetFixedLengthString(CStr(Value), TotalLength, PaddingChar, True)
                ElseIf ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Money OrElse ContentSpec = TELTANOREnumerations.TELTANORTextSpec.NumericSingle Then
                    Dim val As Double = 0R
                    ' TryParse sets val to 0 when it fails, so text that is not a number prints as
                    ' zero rather than raising an error. For example, with NoOfDecimals 2 and
                    ' Value "7.5", the format "#0.00" gives "7.50", which is then fitted to
                    ' TotalLength with spaces.
                    Double.TryParse(CStr(Value), val)
                    valString = Format(val, "#0." & New String("0"c, NoOfDecimals))
                    valString = GetFixedLengthString(valString, TotalLength, " "c, False)
                ElseIf ContentSpec = TELTANOREnumerations.TELTANORTextSpec.NumericInt32 Then
                    Dim intVal As Integer = 0
                    Integer.TryParse(CStr(Value), intVal)
                    ' Both branches use the same zero-padded format; they differ only for zero
                    ' when InterpretZeroAsNull is set, which keeps the blanks. With TotalLength 6,
                    ' 42 gives "000042" and 0 gives "000000" or six spaces. Text such as "12.5"
                    ' fails Integer.TryParse and counts as zero.
                    If intVal = 0 Then
                        If Not InterpretZeroAsNull Then valString = Format(intVal, New String("0"c, TotalLength))
                    Else
                        valString = Format(intVal, New String("0"c, TotalLength))
                    End If
                    valString = GetFixedLengthString(valString, TotalLength, " "c, False)
                ElseIf ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Date Then
                    Dim dtVal As DateTime = Date.MinValue
                    ' A failed parse leaves dtVal at Date.MinValue; only dates that isZeroDate
                    ' does not flag are formatted, and the rest stay blank.
                    Date.TryParse(CStr(Value), dtVal)
                    If Not isZeroDate(dtVal) Then
                        valString = getFormattedMMDDYYfromDate(dtVal)
                    End If
                    valString = GetFixedLengthString(valString, TotalLength, " "c, True)
                End If
                Return valString
            End If
        End Function

        ''' <summary>
        ''' MemberwiseClone copies the fields, so the Value and Tag objects are shared with the
        ''' original rather than duplicated. Assigning a new Value to the clone does not change the
        ''' original.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

    End Class

    ''' <summary>
    ''' One line of the payline menu: its text is its columns rendered in order, and ThePayLine ties
    ''' the line to the payline it shows.
    ''' </summary>
    Public Class PayLineMenuRow : Implements ICloneable

        Public Columns() As PayLineMenuColumn
        ''' <summary>
        ''' -1 means the row has not yet been placed in a table; PayLineMenuTable.AddRow overwrites
        ''' it with the row's slot.
        ''' </summary>
        Public Index As Integer = -1
        Public AbbreviatedText As String
        Public Tag As Object
        Public ThePayLine As PayTransfer.Payline

        ''' <summary>
        ''' Every shorter constructor chains down to the four-argument one. Leaving out the columns
        ''' gives a row with ColumnCount 0.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing, Nothing, -1)
        End Sub

        Public Sub New(ByVal cols() As PayLineMenuColumn)
            Me.New(cols, Nothing, -1)
        End Sub

        Public Sub New(ByVal cols() As PayLineMenuColumn, ByVal tag As Object)
            Me.New(cols, tag, -1)
        End Sub

        Public Sub New(ByVal cols() As PayLineMenuColumn, ByVal tag As Object, ByVal index As Integer)
            Me.New(cols, tag, index, Nothing)
        End Sub

        Public Sub New(ByVal cols() As PayLineMenuColumn, ByVal tag As Object, ByVal index As Integer, ByVal thePayline As PayTransfer.Payline)
            Me.Columns = cols
            Me.Tag = tag
            Me.Index = index
            Me.ThePayLine = thePayline
        End Sub

        Public ReadOnly Property ColumnCount() As Integer
            Get
                If Columns Is Nothing Then Return 0
                Return Columns.Length
            End Get
        End Property

        ''' <summary>
        ''' This sums the column widths only and leaves out the separator spaces that ToString adds.
        ''' For the payline template it returns 21, while ToString returns 25 characters.
        ''' </summary>
        Public ReadOnly Property TotalLength() As Integer
            Get
                If ColumnCount <= 0 Then Return 0
                Dim len As Integer = 0
                For Each col In Columns
                    len = len + col.TotalLength
                Next
                Return len
            End Get
        End Property

        Public Overrides Function ToString() As String
            ' Returns Nothing, not an empty string, when the row has no columns, so callers that
            ' use the text must handle Nothing.
            If Columns Is Nothing Then Return Nothing
            Dim sbfRow As New Text.StringBuilder
            For Each col In Columns
                ' A column whose ToString throws, for instance when CStr cannot convert its Value,
                ' is skipped together with its separator, so the columns after it shift left.
                ' Every column, the last one included, is followed by one space.
                Try
                    sbfRow.Append(col.ToString)
                    sbfRow.Append(Space(1))
                Catch ex As Exception
                End Try
            Next
            Return sbfRow.ToString
        End Function

        ''' <summary>
        ''' A bad index, or a row with no columns, is swallowed, and the call then does nothing.
        ''' </summary>
        Public Sub SetColumnValue(ByVal colIdx As Integer, ByVal value As Object)
            Try
                Columns(colIdx).Value = value
            Catch ex As Exception
            End Try
        End Sub

        Public Sub AddColumn(ByVal col As PayLineMenuColumn)
            ' ReDim Preserve to an upper bound equal to the old count grows the array by exactly
            ' one slot; it also works when Columns is Nothing. With 2 columns the array gets 3
            ' slots and the new column gets Index 2. Adding the same column object to two rows
            ' leaves it with only the second Index.
            ReDim Preserve Columns(ColumnCount)
            col.Index = ColumnCount - 1
            Columns(col.Index) = col
        End Sub

        Public Sub ClearColumns()
            ' Afterwards ColumnCount and TotalLength are 0, and ToString returns Nothing.
            Columns = Nothing
        End Sub

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Tag and ThePayLine are shared with the original, and Index is copied until AddRow
            ' reassigns it. Each copied column still references the same Value object.
            Dim copy As PayLineMenuRow = CType(MemberwiseClone(), PayLineMenuRow)
            ' The columns are copied too, so a cell set on the copy leaves this row as it was.
            If Columns IsNot Nothing Then copy.Columns = Array.ConvertAll(Columns, Function(col) CType(col.Clone, PayLineMenuColumn))
            Return copy
        End Function

    End Class

    ''' <summary>
    ''' Holds the menu rows in an array that grows by one slot per add, plus a template row used to
    ''' start an empty table.
    ''' </summary>
    Public Class PayLineMenuTable

        Public Rows() As PayLineMenuRow
        Public TemplateRow As PayLineMenuRow

        Public ReadOnly Property RowCount() As Integer
            Get
                If Rows Is Nothing Then Return 0
                Return Rows.Length
            End Get
        End Property

        Public Sub AddRow(ByVal row As PayLineMenuRow)
            ' Grows the array the same way AddColumn does, reallocating it on each add. Rows added
            ' here always satisfy Rows(i).Index = i.
            ReDim Preserve Rows(RowCount)
            row.Index = RowCount - 1
            Rows(row.Index) = row
        End Sub

        ''' <summary>
        ''' The new row is a copy, with its own columns, of the last row, or of the template when the
        ''' table is empty. A value set on its cells through SetCellValue leaves the other row as it was.
        ''' </summary>
        Public Sub AddClonedRow()
            ' With an empty table and no TemplateRow, nothing is added and no error is raised; the
            ' Init routines set the templates beforehand.
            If RowCount <= 0 Then
                If TemplateRow IsNot Nothing Then
                    AddRow(CType(TemplateRow.Clone, PayLineMenuRow))
                End If
            Else
                AddRow(CType(Rows(RowCount - 1).Clone, PayLineMenuRow))
            End If
        End Sub

        ''' <summary>
        ''' The template is kept, so the next AddClonedRow starts again from the template.
        ''' </summary>
        Public Sub ClearRows()
            Rows = Nothing
        End Sub

        ''' <summary>
        ''' Out-of-range indexes and an empty table are swallowed, and the call then does nothing.
        ''' </summary>
        Public Sub SetCellValue(ByVal rowIdx As Integer, ByVal colIdx As Integer, ByVal value As Object)
            Try
                Rows(rowIdx).Columns(colIdx).Value = value
            Catch ex As Exception
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Carries the same fields, constructors and rendering rules as PayLineMenuColumn, branch for
    ''' branch. A change to the formatting in one class is not picked up by the other.
    ''' </summary>
    Public Class AccountMenuColumn : Implements ICloneable

        Public Sub New(ByVal name As String, ByVal spec As TELTANOREnumerations.TELTANORTextSpec, ByVal totalLength As Integer)
            Me.New(name, Nothing, spec, totalLength, 0)
        End Sub

        Public Sub New(ByVal name As String, ByVal spec As TELTANOREnumerations.TELTANORTextSpec, ByVal totalLength As Integer, ByVal noOfDecimals As Integer)
            Me.New(name, Nothing, spec, totalLength, noOfDecimals)
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object, ByVal spec As TELTANOREnumerations.TELTANORTextSpec, ByVal _
                        totalLength As Integer, ByVal noOfDecimals As Integer)
            Me.Name = name
            Me.Value = value
            Me.ContentSpec = spec
            Me.TotalLength = totalLength
            Me.NoOfDecimals = noOfDecimals
        End Sub

        Public Name As String
        Public Value As Object
        Public ContentSpec As TELTANOREnumerations.TELTANORTextSpec

        Public InterpretZeroAsNull As Boolean
        Public PaddingChar As Char = CChar(Space(1))
        Public NoOfDecimals As Integer
        Public TotalLength As Integer
        Public Tag As Object
        Public Index As Integer

        ''' <summary>
        ''' Uses the same rules as PayLineMenuColumn.ToString: blank full-width field by default,
        ''' text padding only for Alpha. The account template's Amount takes the Alpha branch.
        ''' </summary>
        Public Overrides Function ToString() As String
            If Value Is Nothing Then
                Return Space(TotalLength)
            Else
                Dim valString As String = Space(TotalLength)
                If ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Alpha Then
                    valString = GetFixedLengthString(CStr(Value), TotalLength, PaddingChar, True)
                ElseIf ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Money OrElse ContentSpec = TELTANOREnumerations.TELTANORTextSpec.NumericSingle Then
                    Dim val As Double = 0R
                    Double.TryParse(CStr(Value), val)
                    valString = Format(val, "#0." & New String("0"c, NoOfDecimals))
                    valString = GetFixedLengthString(valString, TotalLength, " "c, False)
                ElseIf ContentSpec = TELTANOREnumerations.TELTANORTextSpec.NumericInt32 Then
                    Dim intVal As Integer = 0
                    Integer.TryParse(CStr(Value), intVal)
                    If intVal = 0 Then
                        If Not InterpretZeroAsNull Then valString = Format(intVal, New String("0"c, TotalLength))
                    Else
                        valString = Format(intVal, New String("0"c, TotalLength))
                    End If
                    valString = GetFixedLengthString(valString, TotalLength, " "c, False)
                ElseIf ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Date Then
                    Dim dtVal As DateTime = Date.MinValue
                    Date.TryParse(CStr(Value), dtVal)
                    If Not isZeroDate(dtVal) Then
                        valString = getFormattedMMDDYYfromDate(dtVal)
                    End If
                    valString = GetFixedLengthString(valString, TotalLength, " "c, True)
                End If
                Return valString
            End If
        End Function

        ''' <summary>
        ''' Shallow copy: the Value and Tag objects are shared with the original.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

    End Class

    Partial Public Class AccountMenuRow : Implements ICloneable

        ''' <summary>
        ''' One line of the account menu. Index stays -1 until the row is placed in a table, and
        ''' ThePayLine ties the account line to a payline.
        ''' </summary>
        Public Columns() As AccountMenuColumn
        Public Index As Integer = -1
        Public AbbreviatedText As String
        Public Tag As Object
        Public ThePayLine As PayTransfer.Payline

        ''' <summary>
        ''' Every shorter constructor chains down to the four-argument one, with Index -1 and no
        ''' payline.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing, Nothing, -1)
        End Sub

        Public Sub New(ByVal cols() As AccountMenuColumn)
            Me.New(cols, Nothing, -1)
        End Sub

        Public Sub New(ByVal cols() As AccountMenuColumn, ByVal tag As Object)
            Me.New(cols, tag, -1)
        End Sub

        Public Sub New(ByVal cols() As AccountMenuColumn, ByVal tag As Object, ByVal index As Integer)
            Me.New(cols, tag, index, Nothing)
        End Sub

        Public Sub New(ByVal cols() As AccountMenuColumn, ByVal tag As Object, ByVal index As Integer, ByVal thePayline As PayTransfer.Payline)
            Me.Columns = cols
            Me.Tag = tag
            Me.Index = index
            Me.ThePayLine = thePayline
        End Sub

        ''' <summary>
        ''' Returns 0 when Columns is Nothing, so an empty row needs no null check.
        ''' </summary>
        Public ReadOnly Property ColumnCount() As Integer
            Get
                If Columns Is Nothing Then Return 0
                Return Columns.Length
            End Get
        End Property

    End Class


End Class
