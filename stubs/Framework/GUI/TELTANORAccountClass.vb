' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORAccountClass,
' TELTANORAccountClassEditingControl and TELTANORAccountClassColumn: account-class entry as a text
' box, as a grid editing control and as a grid column.

Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    ' Text / FormattedText hold the account as displayed (with separators); ClipText is the stored
    ' form without "-", "." and spaces. A text starting with "*" is a pseudo-code.
    Public Class TELTANORAccountClass
        Inherits TextBox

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
                Return If(Text, "").TrimStart().StartsWith("*")
            End Get
        End Property

    End Class

    Public Class TELTANORAccountClassEditingControl
        Inherits TELTANORAccountClass
        Implements IDataGridViewEditingControl

        Private _grid As DataGridView
        Private _rowIndex As Integer
        Private _valueChanged As Boolean

        ' Switches between pseudo-code entry ("*" in front) and account entry.
        Public Sub ToggleAccountMode()
            Dim t As String = If(Text, "").TrimStart()
            If t.StartsWith("*") Then Text = t.Substring(1) Else Text = "*" & t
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

        Public Sub PrepareEditingControlForEdit(selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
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
                ctl.ApplyCellStyleToEditingControl(dataGridViewCellStyle)
                ctl.EditingControlValueChanged = False
            End If
        End Sub

    End Class

End Namespace
