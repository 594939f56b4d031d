' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl and
' TELTANORMoneyTextBoxColumn: a money text box / formatter and a grid column that shows money.

Imports System.ComponentModel
Imports System.Globalization
Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORMoneyTextBoxControl
        Inherits TextBox

        Public Property AllowNegativeNumbers As Boolean = True
        Public Property DisplayCommas As Boolean = True
        Public Property DisplayDollarSign As Boolean
        Public Property DisplayZeroWhenEmpty As Boolean = True
        Public Property GridReturnUnformatted As Boolean
        Public Property MoneyPrecision As Integer = 2
        ' Most digits the user may type (0 = no limit).
        Public Property UnformattedLength As Integer

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
        End Sub

        ' The amount without "$" and commas. Setting it shows the amount formatted.
        Public Property ClipText As String
            Get
                Return Unformat(Text)
            End Get
            Set(value As String)
                Text = FormatMoney(value)
            End Set
        End Property

        ' The current text formatted as money.
        Public ReadOnly Property FormattedValue As String
            Get
                Return FormatMoney(Text)
            End Get
        End Property

        Friend Shared Function Unformat(s As String) As String
            If s Is Nothing Then Return ""
            Return s.Replace("$", "").Replace(",", "").Trim()
        End Function

        ' Formats an amount with MoneyPrecision decimals, commas and "$" as set; text that is not
        ' a number is returned unchanged.
        Friend Function FormatMoney(raw As String) As String
            Dim s As String = Unformat(raw)
            Dim prec As Integer = Math.Max(0, MoneyPrecision)
            Dim d As Decimal
            If s = "" Then
                If Not DisplayZeroWhenEmpty Then Return ""
                d = 0D
            ElseIf Not Decimal.TryParse(s, NumberStyles.Number, CultureInfo.InvariantCulture, d) Then
                Return If(raw, "")
            End If
            Dim text As String = Math.Abs(d).ToString(If(DisplayCommas, "N", "F") & prec, CultureInfo.InvariantCulture)
            If DisplayDollarSign Then text = "$" & text
            If d < 0D Then text = "-" & text
            Return text
        End Function

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim c As Char = e.KeyChar
            If Char.IsDigit(c) Then
                If UnformattedLength > 0 AndAlso SelectionLength = 0 AndAlso ClipText.Replace("-", "").Length >= UnformattedLength Then e.Handled = True
            ElseIf c = "-"c Then
                If Not AllowNegativeNumbers Then e.Handled = True
            ElseIf Not (c = "."c OrElse c = ","c OrElse c = "$"c) Then
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            Text = FormatMoney(Text)
            MyBase.OnLeave(e)
        End Sub

    End Class

    Public Class TELTANORMoneyTextBoxColumn
        Inherits DataGridViewTextBoxColumn

        Public Sub New()
            CellTemplate = New MoneyTextBoxCell()
            DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End Sub

    End Class

    ' Shows its value as money, using the grid's GlobalMoneyTextBox settings when it is in a
    ' TELTANORGridNET; typed text is stored unformatted when GridReturnUnformatted is set or the
    ' bound column is numeric.
    Friend Class MoneyTextBoxCell
        Inherits DataGridViewTextBoxCell

        Public Sub New()
            Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End Sub

        Private Shared ReadOnly PlainFormatter As New TELTANORMoneyTextBoxControl With {.DisplayZeroWhenEmpty = False}

        Private Function Formatter() As TELTANORMoneyTextBoxControl
            Dim grid As TELTANORGridNET = TryCast(DataGridView, TELTANORGridNET)
            Return If(grid IsNot Nothing, grid.GlobalMoneyTextBox, PlainFormatter)
        End Function

        Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle,
                valueTypeConverter As TypeConverter, formattedValueTypeConverter As TypeConverter,
                context As DataGridViewDataErrorContexts) As Object
            If value Is Nothing OrElse IsDBNull(value) Then value = ""
            Dim raw As String = If(TypeOf value Is IFormattable, DirectCast(value, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture), value.ToString())
            Return Formatter().FormatMoney(raw)
        End Function

        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle,
                formattedValueTypeConverter As TypeConverter, valueTypeConverter As TypeConverter) As Object
            Dim text As String = If(formattedValue, "").ToString()
            Dim numeric As Boolean = ValueType IsNot Nothing AndAlso ValueType IsNot GetType(String) AndAlso ValueType IsNot GetType(Object)
            If numeric OrElse Formatter().GridReturnUnformatted Then
                text = TELTANORMoneyTextBoxControl.Unformat(text)
                If numeric AndAlso text = "" Then Return DBNull.Value
                If numeric Then Return Convert.ChangeType(Decimal.Parse(text, NumberStyles.Number, CultureInfo.InvariantCulture), If(Nullable.GetUnderlyingType(ValueType), ValueType))
                Return text
            End If
            Return Formatter().FormatMoney(text)
        End Function

    End Class

End Namespace
