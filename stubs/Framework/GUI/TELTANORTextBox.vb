' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORTextBox: a TextBox with
' a content filter, focus and read-only colours, and caption-label settings.

Imports System.Drawing
Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORTextBox
        Inherits TextBox

        Private _editable As Boolean = True
        Private _backBeforeUnEditable As Color
        Private _backBeforeFocus As Color
        Private _focusColored As Boolean

        Public Property ContentSpec As TELTANOREnumerations.TELTANORTextSpec = TELTANOREnumerations.TELTANORTextSpec.ALL
        Public Property MoneyPrecision As Integer = 2
        Public Property AllowNegativeNumbers As Boolean
        Public Property AssociateLabel As Label
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property HasAssociateLabel As Boolean
        Public Property BackColorOnFocus As Color = Color.FromArgb(240, 248, 255)
        Public Property BackColorOnUnEditable As Color = Color.FromArgb(255, 250, 205)
        Public Property ChangeBackColorOnFocus As Boolean = True
        Public Property StripTabsAndNewlinesFromClipboardText As Boolean
        Public Property StripTabsFromClipboardText As Boolean

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                If value = _editable Then Return
                _editable = value
                If value Then
                    MyBase.ReadOnly = False
                    BackColor = _backBeforeUnEditable
                Else
                    _backBeforeUnEditable = BackColor
                    MyBase.ReadOnly = True
                    BackColor = BackColorOnUnEditable
                End If
            End Set
        End Property

        Public Property EnforceUpperCase As Boolean
            Get
                Return CharacterCasing = CharacterCasing.Upper
            End Get
            Set(value As Boolean)
                If value Then
                    CharacterCasing = CharacterCasing.Upper
                ElseIf CharacterCasing = CharacterCasing.Upper Then
                    CharacterCasing = CharacterCasing.Normal
                End If
            End Set
        End Property

        Public Property EnforceLowerCase As Boolean
            Get
                Return CharacterCasing = CharacterCasing.Lower
            End Get
            Set(value As Boolean)
                If value Then
                    CharacterCasing = CharacterCasing.Lower
                ElseIf CharacterCasing = CharacterCasing.Lower Then
                    CharacterCasing = CharacterCasing.Normal
                End If
            End Set
        End Property

        Public Property EnforceNormalCase As Boolean
            Get
                Return CharacterCasing = CharacterCasing.Normal
            End Get
            Set(value As Boolean)
                If value Then CharacterCasing = CharacterCasing.Normal
            End Set
        End Property

        Protected Overrides Sub OnEnter(e As EventArgs)
            If ChangeBackColorOnFocus AndAlso _editable AndAlso Not _focusColored Then
                _backBeforeFocus = BackColor
                BackColor = BackColorOnFocus
                _focusColored = True
            End If
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If _focusColored Then
                BackColor = _backBeforeFocus
                _focusColored = False
            End If
            MyBase.OnLeave(e)
        End Sub

        ' Typed characters are checked against ContentSpec; pasted and program-set text is not.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim c As Char = e.KeyChar
            Dim ok As Boolean = True
            Select Case ContentSpec
                Case TELTANOREnumerations.TELTANORTextSpec.AllNumbers, TELTANOREnumerations.TELTANORTextSpec.Numbers,
                     TELTANOREnumerations.TELTANORTextSpec.Numeric, TELTANOREnumerations.TELTANORTextSpec.NumericOnly,
                     TELTANOREnumerations.TELTANORTextSpec.numbersOnly, TELTANOREnumerations.TELTANORTextSpec.INTEGER,
                     TELTANOREnumerations.TELTANORTextSpec.NumericInt32
                    ok = Char.IsDigit(c) OrElse (c = "-"c AndAlso AllowNegativeNumbers)
                Case TELTANOREnumerations.TELTANORTextSpec.NumericSingle, TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
                    ok = Char.IsDigit(c) OrElse c = "."c OrElse (c = "-"c AndAlso AllowNegativeNumbers)
                Case TELTANOREnumerations.TELTANORTextSpec.Money, TELTANOREnumerations.TELTANORTextSpec.qMoney
                    ok = Char.IsDigit(c) OrElse c = "."c OrElse c = ","c OrElse c = "$"c OrElse (c = "-"c AndAlso AllowNegativeNumbers)
                Case TELTANOREnumerations.TELTANORTextSpec.Date
                    ok = Char.IsDigit(c) OrElse c = "/"c OrElse c = "-"c
                Case TELTANOREnumerations.TELTANORTextSpec.Alpha
                    ok = Char.IsLetter(c) OrElse c = " "c
            End Select
            If Not ok Then e.Handled = True
        End Sub

    End Class

End Namespace
