' Stand-in (not the real product) for TELTANORSystem.ConstantsAndStructures: the enumerations the forms use.
' Names marked q... (and QSSDPS_Enhanced) are the older spellings of the same members.

Namespace TELTANORSystem.ConstantsAndStructures

    Public NotInheritable Class TELTANOREnumerations

        Private Sub New()
        End Sub

        Public Enum DATA_FORM_MODE
            ModeNotSet = 0
            DATA_FORM_NO_MODE = 1
            MODE_NONE = 2
            BLANK_FORM = 3
            ADD_MODE = 4
            DATA_FORM_ADD_NEW_MODE = ADD_MODE
            CHANGE_MODE = 5
            Change = CHANGE_MODE
            VIEW_MODE = 6
            Inspect = VIEW_MODE
            ViewRecordMode = VIEW_MODE
            qView = VIEW_MODE
            BROWSE_MODE = 7
            DATA_FORM_SEARCH_MODE = 8
            EditMode = 9
            FIRST_LAST_MODE = 10
            UpdateRecordMode = 11
            View_Only = 12
        End Enum

        Public Enum TELTANORTextSpec
            ALL = 0
            AllNumbers
            Alpha
            Alphanumeric
            Any
            [Date]
            [INTEGER]
            Money
            None
            Normal
            Numbers
            Numeric
            NumericInt32
            NumericOnly
            NumericSingle
            NumericWithPeriod
            numbersOnly
            plainText
            Standard
            qMoney = Money
            qNoRestrictions
            qTextOnly
        End Enum

        Public Enum TELTANORCaptionlabelPosition
            [Default] = 0
            DefaultPosition
            LEFTCENTER
            Left
            MiddleLeft
            None
            TELTANORLeftOfControl
            Top
            TopLeft
            qNone = None
        End Enum

        Public Enum TELTANORControlGrowToFitSpecs
            None = 0
            NoGrow
            [False]
            qNoGrow = NoGrow
        End Enum

        Public Enum TELTANORDateOnErrorSpecs
            PropertyDefault = 0
            AllowError
            Blank
            DateOnScreen
            NoDate
            TodayDate
            qNothing
        End Enum

        Public Enum TELTANORDatePickerStyle
            [Default] = 0
            NormalDateTimePicker
            PropertyDefault
            QSSDPS_Enhanced
            Standard
            TELTANORDatePickerSpin
            qNormal
        End Enum

        Public Enum TELTANORDateTimeFormat
            mmddyyyy = 0
            AmericanNumeric
            ISODate
            Internal
            SSXFFmtDate
            US_SHORT_DATE
            qDateOnly
        End Enum

        Public Enum TELTANORStatusStripMode
            Normal = 0
            Add_or_Edit
            FormLevel
            JustReady
            None
            PROGRESSBAR
            TELTANOR_STATUS_STRIP_DEFAULT_MODE
            TELTANOR_STD
            qSizeOnly
        End Enum

        ' The first letter of a member name is what the server stores.
        Public Enum GENDERINFO
            UNKNOWN = 0
            MALE
            FEMALE
            XFACTOR
            SEE_TITLE
            BOARD_POLICY
            GRAND_FATHERED
        End Enum

    End Class

End Namespace

Namespace TELTANORSystem.ConstantsAndStructures.DataTypes

    ' Imported by the forms but nothing in it is used; this module only makes the namespace exist.
    Public Module DataTypesNamespace
    End Module

End Namespace
