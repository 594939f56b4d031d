' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORGridNET: a DataGridView
' with row/cell helpers, grid output to a text file and a Dirty event.

Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORGridNET
        Inherits DataGridView

        Public Enum GridColumnType
            NotSet = 0
            [Nothing]
            Normal
            Standard
            NET
            NUMERICONLY
            TextBoxColumn
            UserControl
            qgcGLDSYS
        End Enum

        ' Raised when the user has changed a cell's value.
        Public Event Dirty(Reason As String)

        Private ReadOnly _moneyTextBox As New TELTANORMoneyTextBoxControl()
        Private _editable As Boolean = True
        Private _gridFont As Font
        Private _headerFont As Font
        Private _gridBold As Boolean
        Private _headerBold As Boolean
        Private _userEditing As Boolean

        Public Property AutoTabInReadOnlyCell As Boolean
        Public Property ChangeCellOnRightClick As Boolean
        Public Property ColumnType As GridColumnType
        Public Property FileSaveLocation As String
        Public Property GlobalGLDSYSDistrict As Object
        Public Property GrowingCombo As Boolean
        Public Property ImportAllowFixedLengthFile As Boolean
        Public Property ImportAppendData As Boolean
        Public Property ImportBypassRowsWithDuplicateData As Boolean
        Public Property ImportColumns As Integer
        Public Property ImportFileLocation As String
        Public Property ImportFixedLengthFileFilter As String
        Public Property ImportFixedLengthFileFilterCol As Integer
        Public Property ImportMaximumRows As Integer
        Public Property ImportProcessEveryAcctLine As Boolean
        Public Property ImportRemoveHeader As Boolean
        Public Property ImportReturnFixedLengthFileRow As Boolean
        Public Property InterceptTabs As Boolean
        Public Property JustCalculateNoOfPages As Boolean
        Public Property Persistence As Boolean
        Public Property PresetNewAccountClassColumnWithWildCards As Boolean
        Public Property ProcessBackTabKeyPressed As Boolean
        Public Property SmartCombo As Boolean

        ' Settings used to show money in TELTANORMoneyTextBoxColumn cells.
        Public ReadOnly Property GlobalMoneyTextBox As TELTANORMoneyTextBoxControl
            Get
                Return _moneyTextBox
            End Get
        End Property

        Public Property AllowAddNew As Boolean
            Get
                Return AllowUserToAddRows
            End Get
            Set(value As Boolean)
                AllowUserToAddRows = value
            End Set
        End Property

        ' An editable grid lets the user type into its cells.
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
                [ReadOnly] = Not value
                If value AndAlso EditMode = DataGridViewEditMode.EditProgrammatically Then
                    EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                End If
            End Set
        End Property

        Public Property GridFont As Font
            Get
                Return If(_gridFont, DefaultCellStyle.Font)
            End Get
            Set(value As Font)
                _gridFont = value
                ApplyFonts()
            End Set
        End Property

        Public Property HeaderFont As Font
            Get
                Return If(_headerFont, ColumnHeadersDefaultCellStyle.Font)
            End Get
            Set(value As Font)
                _headerFont = value
                ApplyFonts()
            End Set
        End Property

        Public Property GridBold As Boolean
            Get
                Return _gridBold
            End Get
            Set(value As Boolean)
                _gridBold = value
                ApplyFonts()
            End Set
        End Property

        Public Property HeaderBold As Boolean
            Get
                Return _headerBold
            End Get
            Set(value As Boolean)
                _headerBold = value
                ApplyFonts()
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return RowTemplate.Height
            End Get
            Set(value As Integer)
                If value > 0 Then RowTemplate.Height = value
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End Get
            Set(value As Boolean)
                DefaultCellStyle.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property

        Private Sub ApplyFonts()
            If _gridFont IsNot Nothing Then
                DefaultCellStyle.Font = If(_gridBold, New Font(_gridFont, _gridFont.Style Or FontStyle.Bold), _gridFont)
            End If
            If _headerFont IsNot Nothing Then
                ColumnHeadersDefaultCellStyle.Font = If(_headerBold, New Font(_headerFont, _headerFont.Style Or FontStyle.Bold), _headerFont)
            End If
        End Sub

        ' Current cell position (-1 when there is none).
        Public ReadOnly Property RowIndex As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            End Get
        End Property

        Public ReadOnly Property ColIndex As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
            End Get
        End Property

        Public Function GetCurrentRow() As Integer
            Return RowIndex
        End Function

        Public Function GetCurrentColumn() As Integer
            Return ColIndex
        End Function

        ' Adds an empty row at the end (through the data source when the grid is bound).
        Public Sub AddRow()
            If DataSource Is Nothing Then
                Rows.Add()
            Else
                Dim cm As CurrencyManager = DirectCast(BindingContext(DataSource, DataMember), CurrencyManager)
                cm.AddNew()
                cm.EndCurrentEdit()
            End If
        End Sub

        Public Sub RemoveRow(row As Integer)
            If row >= 0 AndAlso row < Rows.Count AndAlso Not Rows(row).IsNewRow Then Rows.RemoveAt(row)
        End Sub

        ' Removes every row (and the data source, when bound).
        Public Sub ClearGrid()
            If DataSource IsNot Nothing Then DataSource = Nothing
            Rows.Clear()
        End Sub

        ' Makes the given row current, keeping the current column when possible.
        Public Sub GoToRow(row As Integer)
            If row < 0 OrElse row >= Rows.Count Then Return
            Dim col As Integer = ColIndex
            If col < 0 OrElse Not Columns(col).Visible Then
                Dim cols As List(Of DataGridViewColumn) = VisibleColumns()
                If cols.Count = 0 Then Return
                col = cols(0).Index
            End If
            CurrentCell = Rows(row).Cells(col)
        End Sub

        ' Sorts by a column; SortOrder.None takes a bound grid back to its source order.
        Public Sub SortByColumn(col As Integer, order As SortOrder)
            Select Case order
                Case SortOrder.Ascending
                    Sort(Columns(col), ListSortDirection.Ascending)
                Case SortOrder.Descending
                    Sort(Columns(col), ListSortDirection.Descending)
                Case Else
                    Dim bs As BindingSource = TryCast(DataSource, BindingSource)
                    If bs IsNot Nothing Then
                        If bs.SupportsSorting Then bs.RemoveSort()
                    ElseIf TypeOf DataSource Is DataTable Then
                        DirectCast(DataSource, DataTable).DefaultView.Sort = ""
                    ElseIf TypeOf DataSource Is DataView Then
                        DirectCast(DataSource, DataView).Sort = ""
                    End If
                    For Each c As DataGridViewColumn In Columns
                        c.HeaderCell.SortGlyphDirection = SortOrder.None
                    Next
            End Select
        End Sub

        ' The value of a cell (col, row are 0-based); an empty text cell gives "".
        Public Function GetCellValue(col As Integer, row As Integer) As Object
            Dim cell As DataGridViewCell = Rows(row).Cells(col)
            Dim v As Object = cell.Value
            If v Is Nothing AndAlso Not TypeOf cell Is DataGridViewCheckBoxCell Then Return ""
            Return v
        End Function

        ' A cell whose editor is open gets the value in the editor too, so that EndEdit keeps it.
        Public Sub SetCellValue(col As Integer, row As Integer, value As Object)
            Dim cell As DataGridViewCell = Rows(row).Cells(col)
            cell.Value = value
            If cell.IsInEditMode Then EditingControl.Text = CStr(cell.FormattedValue)
        End Sub

        ' Writes the visible columns (headers, then rows) as tab-separated text to
        ' "<grid name>_yyyyMMdd_HHmmss.txt" under FileSaveLocation.
        Public Sub OutputGrid()
            Try
                Dim cols As List(Of DataGridViewColumn) = VisibleColumns()
                Dim sb As New StringBuilder()
                sb.AppendLine(String.Join(vbTab, cols.Select(Function(x) x.HeaderText)))
                For Each r As DataGridViewRow In Rows
                    If r.IsNewRow Then Continue For
                    sb.AppendLine(String.Join(vbTab, cols.Select(Function(x) CellText(r.Cells(x.Index)))))
                Next
                Dim name As String = If(String.IsNullOrEmpty(Me.Name), "grid", Me.Name)
                Dim fileName As String = TELTANORSystem.GUI.GuiOutputFiles.OutputFilePath(FileSaveLocation, name & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".txt")
                File.WriteAllText(fileName, sb.ToString())
                MsgBox("Grid output written to " & fileName, MsgBoxStyle.Information, "Grid Output")
            Catch ex As Exception
                MsgBox("Grid output failed: " & ex.Message, MsgBoxStyle.Exclamation, "Grid Output")
            End Try
        End Sub

        ' Visible columns in display order.
        Private Function VisibleColumns() As List(Of DataGridViewColumn)
            Return Columns.Cast(Of DataGridViewColumn)().Where(Function(x) x.Visible).OrderBy(Function(x) x.DisplayIndex).ToList()
        End Function

        Private Shared Function CellText(cell As DataGridViewCell) As String
            Dim v As Object = cell.FormattedValue
            If v Is Nothing Then Return ""
            Return v.ToString().Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            MyBase.OnCellBeginEdit(e)
            _userEditing = Not e.Cancel
        End Sub

        Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
            _userEditing = False
            If _keptCell IsNot Nothing AndAlso _keptCell.RowIndex = e.RowIndex AndAlso _keptCell.ColumnIndex = e.ColumnIndex Then
                Dim kept As DataGridViewCell = _keptCell
                _keptCell = Nothing
                If Not Equals(kept.Value, _keptValue) Then kept.Value = _keptValue
            End If
            MyBase.OnCellEndEdit(e)
        End Sub

        ' EndEdit from code commits the typed value without validating the cell again (as the
        ' framework grid does), so a CellValidating handler may call it.
        Private _endingEditInCode As Boolean

        Public Shadows Function EndEdit() As Boolean
            If _endingEditInCode Then Return True
            _endingEditInCode = True
            Try
                Return MyBase.EndEdit()
            Finally
                _endingEditInCode = False
            End Try
        End Function

        ' The value a CellValidating handler left in the cell or its editor (e.g. an account resolved
        ' from a pseudo-code) is the one kept, as the framework grid commits the editor's value after
        ' validation rather than the text that was validated.
        Private _keptCell As DataGridViewCell
        Private _keptValue As Object

        Protected Overrides Sub OnCellValidating(e As DataGridViewCellValidatingEventArgs)
            If _endingEditInCode Then Return
            _keptCell = Nothing
            MyBase.OnCellValidating(e)
            If e.Cancel OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim cell As DataGridViewCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim editor As IDataGridViewEditingControl = TryCast(EditingControl, IDataGridViewEditingControl)
            If Not cell.IsInEditMode Then
                _keptCell = cell : _keptValue = cell.Value
            ElseIf editor IsNot Nothing AndAlso Not Equals(editor.GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Commit), e.FormattedValue) Then
                _keptCell = cell
                _keptValue = cell.ParseFormattedValue(editor.GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Commit), cell.InheritedStyle, Nothing, Nothing)
            End If
        End Sub

        ' When a bound list is swapped for a shorter one, its position is brought into range once the
        ' old rows are gone and before the grid moves to it (Mono's grid would fail on the old one).
        Protected Overrides Sub OnRowsRemoved(e As DataGridViewRowsRemovedEventArgs)
            MyBase.OnRowsRemoved(e)
            ' Mono's grid keeps its current cell, and the editor open in it, on a removed row, and the
            ' next move fails on leaving it: both are dropped, and the same column of a row still there
            ' becomes current, as on Windows.
            If CurrentCell IsNot Nothing AndAlso CurrentCell.OwningRow.DataGridView Is Nothing Then
                Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                Dim col As Integer = CurrentCellAddress.X
                Dim row As Integer = Math.Min(CurrentCellAddress.Y, RowCount - 1)
                GetType(DataGridView).GetProperty("EditingControlInternal", flags).SetValue(Me, Nothing)
                GetType(DataGridView).GetField("currentCell", flags).SetValue(Me, Nothing)
                If row >= 0 Then CurrentCell = Rows(row).Cells(col)
            End If
            If DataSource Is Nothing OrElse BindingContext Is Nothing Then Return
            Dim cm As CurrencyManager = TryCast(BindingContext(DataSource, DataMember), CurrencyManager)
            If cm Is Nothing OrElse cm.Count = 0 OrElse cm.Position < cm.Count Then Return
            ' Set through the manager's protected listposition field: the Position setter would first
            ' end the edit of the item at the old position, which the new list does not have.
            Dim field As Reflection.FieldInfo = GetType(CurrencyManager).GetField("listposition", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If field IsNot Nothing Then field.SetValue(cm, cm.Count - 1)
        End Sub

        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If _userEditing AndAlso e.RowIndex >= 0 Then RaiseEvent Dirty("Cell value changed")
        End Sub

        Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
            If ChangeCellOnRightClick AndAlso e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                CurrentCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
            End If
            MyBase.OnCellMouseDown(e)
        End Sub

    End Class

End Namespace
