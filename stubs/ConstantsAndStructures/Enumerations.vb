' Stand-in for the maker's framework: the general enumerations of TELTANORSystem.ConstantsAndStructures
' (form modes, gender, job-submit status, data-form type) and the constants (TELTANORConstants) that name some of their values.
' The control enumerations (TELTANORTextSpec, TELTANORCaptionlabelPosition, TELTANORStatusStripMode ...)
' are further parts of the same class in stubs/Controls/ControlEnums.vb.
' The older names QSSSystem.ConstantsAndStructures.QSSEnumerations.X reach the very same nested types,
' because QSSEnumerations inherits TELTANOREnumerations.
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Class TELTANOREnumerations

        ''' <summary>
        ''' The mode a data form works in. The forms name the same few modes in many ways; every
        ''' name below is one of five modes: none, add, edit (change), view (inquiry, read only) and
        ''' search. Names of one mode share its value, so a form that sets one name and tests
        ''' another sees the same mode.
        ''' </summary>
        Public Enum DATA_FORM_MODE
            ' No data mode (also the value of a mode that was never set).
            NONE = 0
            None_Mode = NONE
            NOMODE = NONE
            NotInDataMode = NONE
            DM_UNDEFINED = NONE
            UNDEFINED = NONE
            UsedAsMainForm = NONE
            SCREEN_MODE = NONE
            READY_MODE = NONE
            OPENING_MODE = NONE

            ' A new record is entered.
            Add = 1
            ADD_MODE = Add
            AddMode = Add
            AddState = Add
            DF_ADD_MODE = Add
            MODE_ADD = Add
            fAdd = Add
            ENABLE_ADD = Add
            INSERT = Add
            TELTANOR_INSERT = Add
            DataFormModeNew = Add

            ' An existing record is changed.
            Edit = 2
            Change = Edit
            ChangeMode = Edit
            Modify = Edit
            doModify = Edit
            fEdit = Edit
            cEDIT = Edit
            ENABLE_EDIT = Edit
            TELTANOR_EDIT = Edit
            MAINTENANCE = Edit
            UPDATE_EXISTING = Edit
            DATA_ENTRY = Edit

            ' Records are shown and cannot be saved.
            View = 3
            ViewOnly = View
            View_Mode = View
            cVIEW = View
            Display = View
            DISPLAY_ONLY = View
            FORMVIEWONLY = View
            Inquire = View
            InquiryMode = View
            INQUIRY = View
            INQUIRY_MODE = View
            IS_VIEW_MODE = View
            READ_ONLY = View
            [ReadOnly] = View
            ReadAll = View
            BROWSE = View
            BROWSE_MODE = View
            TELTANOR_SUSPEND = View
            doInputMode = View

            ' The form waits for search criteria.
            SearchMode = 4
            SEARCH_MODE = SearchMode
            InSearch = SearchMode
            SEARCH_ON_LOAD = SearchMode
        End Enum

        ''' <summary>
        ''' Add and edit modes under the names frmPERSSTRSPreListandFinal uses; the values equal
        ''' DATA_FORM_MODE.Add and DATA_FORM_MODE.Edit, as the form passes them where a
        ''' DATA_FORM_MODE is expected.
        ''' </summary>
        Public Enum eFormMode
            MODE_Add = 1
            MODE_Edit = 2
        End Enum

        ''' <summary>
        ''' The person's gender as the forms list it: blank (unknown), male, female.
        ''' </summary>
        Public Enum GENDERINFO
            UNKNOWN = 0
            None = UNKNOWN
            Neither = UNKNOWN
            NoDisplay = UNKNOWN
            Undetermined = UNKNOWN
            UNKNOWN_GENDER = UNKNOWN
            TELTANOR_UNKNOWN = UNKNOWN

            MALE = 1
            TELTANOR_MALE = MALE

            FEMALE = 2
            TELTANOR_FEMALE = FEMALE
        End Enum

        ''' <summary>
        ''' The kind of a data form. The program imports the type but names none of its values; an
        ''' Enum needs one member, so only the main form's value is here.
        ''' </summary>
        Public Enum DATA_FORM_TYPE
            MainForm = 0
        End Enum

        ''' <summary>
        ''' The state of a job submitted to the server. The program imports the type but names none
        ''' of its values; an Enum needs one member, so only the initial state is here.
        ''' </summary>
        Public Enum JOBSUBMIT_STATUS
            NotSubmitted = 0
        End Enum

    End Class

    ''' <summary>
    ''' Named settings for forms that set up their status strip by constant: a dialog's strip shows
    ''' messages only, and ADD_DATA is the add mode.
    ''' </summary>
    Public Class TELTANORConstants
        Public Const MODE_DIALOG As TELTANOREnumerations.TELTANORStatusStripMode = TELTANOREnumerations.TELTANORStatusStripMode.Minimum
        Public Const ADD_DATA As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.Add
    End Class

End Namespace

Namespace QSSSystem.ConstantsAndStructures

    ''' <summary>
    ''' The older name of TELTANOREnumerations: its nested enumerations are the TELTANOR ones.
    ''' </summary>
    Partial Public Class QSSEnumerations
        Inherits Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
    End Class

End Namespace
