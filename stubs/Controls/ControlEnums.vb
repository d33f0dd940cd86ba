' Stand-in for the maker's framework: the enumerations that its GUI controls take (text content specs,
' caption label positions, grow-to-fit specs, date picker styles, formats and error handling, status
' strip modes). They are parts of TELTANOREnumerations and QSSEnumerations; the other parts of both
' classes are in stubs/ConstantsAndStructures/Enumerations.vb.
' The forms name the same few settings in many ways. Every name of one setting shares its value, so a
' form that sets one name and tests another sees the same setting. The QSS-named enumerations carry the
' same values for the same settings, so a QSS value that converts to the TELTANOR enumeration keeps its
' meaning.
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Class TELTANOREnumerations

        ''' <summary>
        ''' What a TELTANORTextBox accepts from the keyboard: anything, numbers, digits only,
        ''' letters, letters and digits, or letters, digits and blanks.
        ''' </summary>
        Public Enum TELTANORTextSpec
            ' Any character.
            Any = 0
            All = Any
            AcceptsAll = Any
            AllAllowed = Any
            AllCharactersAllowed = Any
            AllChars = Any
            AllTypesOfData = Any
            AnyChars = Any
            AsigValidation = Any
            [Default] = Any
            FullCharacterSet = Any
            GeneralText = Any
            Memory40 = Any
            None = Any
            Normal = Any
            NormalCase = Any
            NoSpec = Any
            NotSet = Any
            qSStextNormal = Any
            qstsDefault = Any
            qtsText = Any
            Standard = Any
            [String] = Any
            teltanorAllCharacters = Any
            teltanorText = Any
            TELTANORTextSpecAny = Any
            TELTANORTextSpecNONE = Any
            teltanorTxsNoSpecificContent = Any
            Text = Any
            Text_CAN_contain_all_characters = Any
            Text_NoRestriction = Any
            TSPEC_NONE = Any

            ' A number: digits, a decimal point when the box has a money precision, and a leading
            ' minus sign when the box allows negative numbers.
            Numeric = 1
            esNumeric = Numeric
            [Integer] = Numeric
            Number = Numeric
            Numeric_ONLY_can_entered = Numeric
            NumericOnly = Numeric
            TELTANORNumber = Numeric
            TELTANORTextSpecNumericOnly = Numeric
            TSPEC_NUMERIC = Numeric

            ' The digits 0 to 9 only.
            RawNumbersOnly = 2
            AllNumbers = RawNumbersOnly
            Numeric_Integer = RawNumbersOnly
            TELTANORNumeric_0to9 = RawNumbersOnly

            ' Letters and blanks.
            Alpha = 3

            ' Letters and digits.
            AlphaNumeric = 4
            esAlphaNumeric = AlphaNumeric
            RawNumbersOrLetters = AlphaNumeric
            TSPEC_NO_SPECIAL_CHARACTERS = AlphaNumeric

            ' Letters, digits and blanks.
            AlphaNumericBlankAllowed = 5
            TELTANORAlphaNumeric_Plus = AlphaNumericBlankAllowed
        End Enum

        ''' <summary>
        ''' Where a control's caption label stands: left of it (top-aligned or centred), above it
        ''' (left- or right-aligned), right of it, or nowhere.
        ''' </summary>
        Public Enum TELTANORCaptionlabelPosition
            ' Left of the control, tops aligned.
            Left = 0
            AssociateLabelPositionLeft = Left
            cLeft = Left
            CLP_LEFT_OF_TEXTBOX = Left
            [Default] = Left
            esLeftOfControl = Left
            Inherited = Left
            LabelLeft = Left
            LeftOrAbove = Left
            LeftOrTop = Left
            LeftOutside = Left
            NotSet = Left
            qcpLeft = Left
            qfcLeft = Left
            qSSlabelposLeft = Left
            TeltanorCaptionLabelPositionLeft = Left
            teltanorLeft = Left
            ToLeft = Left
            WEST = Left

            ' Left of the control, centred on its height.
            LeftCentered = 1
            LeftMiddle = LeftCentered
            LeftOutsideCenter = LeftCentered
            PreferredLeftWithVCenter = LeftCentered

            ' Above the control, left edges aligned.
            Above = 2
            algTopLeft = Above
            Ontop = Above
            teltanorLabelAboveLeft = Above
            Top = Above
            TopDown = Above
            TopLeft = Above

            ' Above the control, right edges aligned.
            TopRight = 3
            CPL_POS_TOP_RIGHT = TopRight

            ' Right of the control.
            Right = 4

            ' No caption label.
            None = 5
            NoCaption = None
            teltanorClpNoLabel = None
        End Enum

        ''' <summary>
        ''' Whether a control grows to fit its content: not at all, in width, or towards the left.
        ''' </summary>
        Public Enum TELTANORControlGrowToFitSpecs
            None = 0
            [Default] = None
            doNotGrow = None
            esNoGrowToFit = None
            GrowNone = None
            NoGrow = None
            NotSet = None
            TELTANORControlDoNotGrowControl = None
            TeltanorControlGrowToFitSpecsOff = None
            TELTANORNoGrow = None

            Width = 1
            qSpecify = Width

            LEFT = 2
        End Enum

        ''' <summary>
        ''' What a date picker shows when the date entered is not valid: today's date, a blank
        ''' date, the date it had, or an error message.
        ''' </summary>
        Public Enum TELTANORDateOnErrorSpecs
            Today = 0
            CurentDate = Today
            DOES_TODAY_DATE = Today
            doTodaysDate = Today
            qdeDefaultDate = Today
            TELTANORSetCurrentDate = Today

            SetAsNull = 1
            esDateOnErrorIsNull = SetAsNull
            MustBeBlank = SetAsNull
            [Nothing] = SetAsNull

            TELTANORDateOnErrorNoChange = 2

            teltanorShowErrorMessage = 3
        End Enum

        ''' <summary>
        ''' How a date picker looks: a drop-down calendar, up and down buttons, a check box that
        ''' switches the date on and off, or month and year only.
        ''' </summary>
        Public Enum TELTANORDatePickerStyle
            Standard = 0
            BillingCycleDatePicker = Standard
            CalendarControl = Standard
            Container = Standard
            DPS_DATEPICKER = Standard
            dpsDefault = Standard
            esFiscalYearDates = Standard
            Masked = Standard
            New_Format = Standard
            qdpNormalStyle = Standard
            teltanorDatePicker = Standard
            TeltanorDatePickerStyleStandard = Standard

            SpinButton = 1

            qdpCheckStyleOnOff = 2

            MonthYear = 3
        End Enum

        ''' <summary>
        ''' The date format a date picker shows: month/day/year, the picker's own custom format,
        ''' month/day/two-digit year, day/month/year, the long date or year-month-day.
        ''' </summary>
        Public Enum TELTANORDateTimeFormat
            DateOnly = 0
            AmericanStandard = DateOnly
            Date_10 = DateOnly
            MMDDYYYY = DateOnly
            MMDDYYYY_Format = DateOnly
            TELTANORDefaultDateFormat = DateOnly
            teltanorShortDate = DateOnly

            DTF_CUSTOM = 1

            MMDDYY = 2

            ddMMyyyy = 3

            qdtfLongDate = 4

            esODBCDateFormat = 5
        End Enum

        ''' <summary>
        ''' Which status strips a form shows: both (the message strip and the information strip
        ''' below it), the message strip only, or none.
        ''' </summary>
        Public Enum TELTANORStatusStripMode
            Standard = 0
            Bottom = Standard
            CONSTRUCTION_MODE = Standard
            Custom1 = Standard
            Data = Standard
            DBF = Standard
            DEFAULT_STATUS_MESSAGES = Standard
            Detailed = Standard
            EMPLOYEE_CHANGES = Standard
            Execution = Standard
            FormNetworkBound = Standard
            Horizontal = Standard
            IsGroupBox = Standard
            KIOSK = Standard
            Managed = Standard
            MDI_FORM = Standard
            NoMode = Standard
            Normal = Standard
            NOT_GENERAL_PURPOSE = Standard
            Physical = Standard
            QUERY_MODE = Standard
            Select_Delete = Standard
            StatusStripModeAdmin = Standard
            TELTANOR = Standard
            TELTANOR_STANDARD = Standard
            TELTANORSearch = Standard
            TELTANORStatusStripWithLoginInfo = Standard

            SetMessageOnly = 1
            Minimum = SetMessageOnly
            OnlyScrollingStatusMessages = SetMessageOnly
            qxaVersionNumberOnly = SetMessageOnly
            Status = SetMessageOnly
            StatusBlock = SetMessageOnly
            statusStripModeSERVERMsgs = SetMessageOnly

            AllOff = 2
        End Enum

    End Class

End Namespace

Namespace QSSSystem.ConstantsAndStructures

    Partial Public Class QSSEnumerations

        ''' <summary>The older names of TELTANORTextSpec settings (same values).</summary>
        Public Enum QSSTextSpec
            None = 0
            All = None
            Any = None
            IsAny_Default = None
            Year = 2
            LetterOrDigit = 4
        End Enum

        ''' <summary>The older names of TELTANORCaptionlabelPosition settings (same values).</summary>
        Public Enum QSSCaptionlabelPosition
            Left = 0
            IsUnDefined = Left
            plLeft = Left
            LeftCenter = 1
            Even = LeftCenter
            AboveRight = 3
        End Enum

        ''' <summary>The older names of TELTANORControlGrowToFitSpecs settings (same values).</summary>
        Public Enum QSSControlGrowToFitSpecs
            None = 0
            plNoGrowTOFITControl = None
            Ungrowable = None
        End Enum

        ''' <summary>The older name of TELTANORDateOnErrorSpecs.TELTANORDateOnErrorNoChange (same value).</summary>
        Public Enum QSSDateOnErrorSpecs
            None = 2
        End Enum

        ''' <summary>The older names of TELTANORDatePickerStyle settings (same values).</summary>
        Public Enum QSSDatePickerStyle
            DatePicker = 0
            Custom = DatePicker
        End Enum

        ''' <summary>The older name of TELTANORDateTimeFormat.DateOnly (same value).</summary>
        Public Enum QSSDateTimeFormat
            MMddyyyy = 0
        End Enum

        ''' <summary>The older names of TELTANORStatusStripMode settings (same values).</summary>
        Public Enum QSSStatusStripMode
            Standard = 0
            [Default] = Standard
            Other = Standard
            tripleModeLowerStrip = Standard
        End Enum

    End Class

End Namespace
