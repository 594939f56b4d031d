' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2: a
' DateTimePicker that can also hold "no date" (ZERO_DATE), shown as a blank box.

Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORDateTimePicker2
        Inherits DateTimePicker

        ' The "no date" value.
        Public Shared ReadOnly ZERO_DATE As Date = #12/31/1899#

        Private _date As Date = Date.Today
        Private _format As DateTimePickerFormat = DateTimePickerFormat.Long
        Private _customFormat As String
        Private _editable As Boolean = True
        Private _updating As Boolean

        Public Sub New()
            ShowDate()
        End Sub

        Public Property AssociateLabel As Label
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property HasAssociateLabel As Boolean
        Public Property BackColorOnUnEditable As Color = Color.LemonChiffon
        Public Property ChangeBackColorOnFocus As Boolean = True
        Public Property DateOnError As TELTANOREnumerations.TELTANORDateOnErrorSpecs
        Public Property DateTimeFormat As TELTANOREnumerations.TELTANORDateTimeFormat
        Public Property Style As TELTANOREnumerations.TELTANORDatePickerStyle

        ' True for ZERO_DATE and for any date the picker itself cannot show.
        Private Shared Function IsNoDate(d As Date) As Boolean
            Return d.Date = ZERO_DATE OrElse d < DateTimePicker.MinimumDateTime OrElse d > DateTimePicker.MaximumDateTime
        End Function

        ' The date held by the control; ZERO_DATE (or an earlier date) shows a blank box.
        Public Shadows Property Value As Date
            Get
                Return _date
            End Get
            Set(value As Date)
                _date = value
                ShowDate()
                MyBase.OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        Public Property DateOnScreen As Date
            Get
                Return Value
            End Get
            Set(value As Date)
                Me.Value = value
            End Set
        End Property

        ' The date as MM/dd/yyyy text, or "" when there is no date.
        Public ReadOnly Property ValueOnScreen As String
            Get
                If IsNoDate(_date) Then Return ""
                Return _date.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
            End Get
        End Property

        Public Sub ClearDate()
            Value = ZERO_DATE
        End Sub

        Public Shadows Property Format As DateTimePickerFormat
            Get
                Return _format
            End Get
            Set(value As DateTimePickerFormat)
                _format = value
                ShowDate()
            End Set
        End Property

        Public Shadows Property CustomFormat As String
            Get
                Return _customFormat
            End Get
            Set(value As String)
                _customFormat = value
                ShowDate()
            End Set
        End Property

        ' When not editable, a date the user picks is put back.
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
                CalendarMonthBackground = If(value, SystemColors.Window, BackColorOnUnEditable)
            End Set
        End Property

        Private Sub ShowDate()
            _updating = True
            Try
                If IsNoDate(_date) Then
                    MyBase.Format = DateTimePickerFormat.Custom
                    MyBase.CustomFormat = " "
                Else
                    MyBase.CustomFormat = _customFormat
                    MyBase.Format = _format
                    MyBase.Value = _date
                End If
            Finally
                _updating = False
            End Try
            Invalidate()
        End Sub

        Private Sub TakeScreenDate()
            If Not _editable Then
                ShowDate()
                Return
            End If
            _date = MyBase.Value.Date
            ShowDate()
            MyBase.OnValueChanged(EventArgs.Empty)
        End Sub

        ' Changes made by ShowDate are not reported; any other change comes from the user.
        Protected Overrides Sub OnValueChanged(eventargs As EventArgs)
            If Not _updating Then TakeScreenDate()
        End Sub

        ' Picking the date already under a blank box raises no ValueChanged, so it is taken here.
        Protected Overrides Sub OnCloseUp(eventargs As EventArgs)
            If IsNoDate(_date) AndAlso _editable Then TakeScreenDate()
            MyBase.OnCloseUp(eventargs)
        End Sub

    End Class

End Namespace
