' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORAccountClass,
' TELTANORAccountClassEditingControl and TELTANORAccountClassColumn: account-class entry as a text
' box, as a grid editing control and as a grid column.

Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    ' Text / FormattedText hold the account as displayed (with separators); ClipText is the stored
    ' form without "-", "." and spaces. Typing "*" at the start of the box switches to pseudo-code
    ' entry (Text is then the pseudo-code); typing it again, or ToggleAccountMode, switches back.
    Public Class TELTANORAccountClass
        Inherits TextBox

        Private _pseudoMode As Boolean
        Private _accountBackColor As Color

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If e.KeyChar = "*"c AndAlso SelectionStart = 0 Then
                SetPseudoMode(Not _pseudoMode)
                e.Handled = True
                Return
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ' Pseudo-code entry shows on the info back colour.
        Friend Sub SetPseudoMode(value As Boolean)
            If value = _pseudoMode Then Return
            _pseudoMode = value
            If value Then _accountBackColor = BackColor
            BackColor = If(value, SystemColors.Info, _accountBackColor)
        End Sub

        Public Property ClipText As String
            Get
                Return If(Text, "").Replace("-", "").Replace(".", "").Replace(" ", "")
            End Get
            Set(value As String)
                Text = If(value, "")
            End Set
        End Property

        Public ReadOnly Property FormattedText As String
            Get
                Return Text
            End Get
        End Property

        Public ReadOnly Property PseudoMode As Boolean
            Get
                Return _pseudoMode
            End Get
        End Property

    End Class

    Public Class TELTANORAccountClassEditingControl
        Inherits TELTANORAccountClass
        Implements IDataGridViewEditingControl

        Private _grid As DataGridView
        Private _rowIndex As Integer
        Private _valueChanged As Boolean

        ' Switches between pseudo-code entry and account entry.
        Public Sub ToggleAccountMode()
            SetPseudoMode(Not PseudoMode)
        End Sub

        Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return _grid
            End Get
            Set(value As DataGridView)
                _grid = value
            End Set
        End Property

        Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value, "").ToString()
            End Set
        End Property

        Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return _rowIndex
            End Get
            Set(value As Integer)
                _rowIndex = value
            End Set
        End Property

        Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return _valueChanged
            End Get
            Set(value As Boolean)
                _valueChanged = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.IBeam
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Sub ApplyCellStyleToEditingControl(dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = dataGridViewCellStyle.Font
            ForeColor = dataGridViewCellStyle.ForeColor
            BackColor = dataGridViewCellStyle.BackColor
        End Sub

        Public Function EditingControlWantsInputKey(keyData As Keys, dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.Delete
                    Return True
            End Select
            Return Not dataGridViewWantsInputKey
        End Function

        Public Function GetEditingControlFormattedValue(context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return Text
        End Function

        ' The editing control takes the focus, so the keys typed into the cell reach it.
        Public Sub PrepareEditingControlForEdit(selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
            Focus()
            If selectAll Then Me.SelectAll() Else SelectionStart = TextLength
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If _grid IsNot Nothing AndAlso Focused Then
                _valueChanged = True
                _grid.NotifyCurrentCellDirty(True)
            End If
        End Sub

    End Class

    Public Class TELTANORAccountClassColumn
        Inherits DataGridViewTextBoxColumn

        Public Sub New()
            CellTemplate = New AccountClassCell()
        End Sub

    End Class

    ' A text cell edited with TELTANORAccountClassEditingControl.
    Friend Class AccountClassCell
        Inherits DataGridViewTextBoxCell

        ' Mono's text-box cell swaps in its own editing control when initialising, so there the
        ' account control is set up here alone.
        Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

        Public Overrides ReadOnly Property EditType As Type
            Get
                Return GetType(TELTANORAccountClassEditingControl)
            End Get
        End Property

        Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
            If Not OnMono Then MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim ctl As TELTANORAccountClassEditingControl = TryCast(DataGridView.EditingControl, TELTANORAccountClassEditingControl)
            If ctl IsNot Nothing Then
                ctl.EditingControlDataGridView = DataGridView
                ctl.EditingControlRowIndex = rowIndex
                ctl.Text = If(initialFormattedValue, "").ToString()
                ctl.SetPseudoMode(False)
                ctl.ApplyCellStyleToEditingControl(dataGridViewCellStyle)
                ctl.EditingControlValueChanged = False
            End If
        End Sub

    End Class

End Namespace
