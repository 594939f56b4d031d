' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORComboBox: a ComboBox with
' Clear(), an Editable switch and caption-label settings.

Imports System.Drawing
Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORComboBox
        Inherits ComboBox

        Private _editable As Boolean = True
        Private _backBeforeUnEditable As Color

        Public Property AssociateLabel As Label
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property HasAssociateLabel As Boolean
        Public Property BackColorOnUnEditable As Color = Color.LemonChiffon
        Public Property GrowOnGotFocus As Boolean
        Public Property GrowToFit As TELTANOREnumerations.TELTANORControlGrowToFitSpecs
        Public Property IsMasterFile As Boolean

        ' A combo that is not editable cannot be changed by the user (it is disabled).
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                If value = _editable Then Return
                _editable = value
                If value Then
                    BackColor = _backBeforeUnEditable
                Else
                    _backBeforeUnEditable = BackColor
                    BackColor = BackColorOnUnEditable
                End If
                Enabled = value
            End Set
        End Property

        ' Empties the list, whether it was bound or filled item by item.
        Public Sub Clear()
            If DataSource IsNot Nothing Then DataSource = Nothing
            Items.Clear()
            Text = ""
        End Sub

    End Class

End Namespace
