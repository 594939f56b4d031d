' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORCheckBox: a CheckBox with
' an Editable switch.

Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORCheckBox
        Inherits CheckBox

        ' When not editable, clicks no longer change the check mark.
        Public Property Editable As Boolean
            Get
                Return AutoCheck
            End Get
            Set(value As Boolean)
                AutoCheck = value
            End Set
        End Property

    End Class

End Namespace
