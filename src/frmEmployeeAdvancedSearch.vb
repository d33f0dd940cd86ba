#Region " Imports "
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form
    Implements QSSSystem.QSSNetBase.IDataForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Label fields are declared Friend WithEvents, so any Handles clause in this class follows
    ''' whichever control is assigned to the field. The numeric suffixes are not in declaration
    ''' order (19 comes before 18, and 39 comes before 37), so the numbers tell nothing about
    ''' placement on the form.
    ''' </summary>
    Friend WithEvents QssLabel2 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel3 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel4 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel5 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel19 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel18 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel6 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel9 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel8 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel7 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel10 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel11 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel12 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel13 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel20 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel14 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel15 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel16 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel17 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel22 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel21 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel23 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel24 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel25 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel26 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel27 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel28 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel29 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel30 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel31 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel32 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel33 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel34 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel35 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel36 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel39 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel40 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel41 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel42 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel43 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel44 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel37 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel38 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel45 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel46 As QSSSystem.GUI.Controls.QSSLabel

    ''' <summary>
    ''' These labels continue the previous block. Their order here does not follow their numbers
    ''' either (63 to 60 run downward, and 71 comes before 65).
    ''' </summary>
    Friend WithEvents QssLabel47 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel48 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel49 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel50 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel51 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel52 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel53 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel54 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel55 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel56 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel57 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel58 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel59 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel63 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel62 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel61 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel60 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel64 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel71 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel72 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel69 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel70 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel67 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel68 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel65 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel66 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel73 As QSSSystem.GUI.Controls.QSSLabel
    ''' <summary>
    ''' The toolbar holds the saved-search combo box declared next. When no entry is chosen, its
    ''' SelectedIndex is -1, so check for that before using it as an index into the saved-search
    ''' arrays.
    ''' </summary>
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscmbSavedSearches As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents QssLabel1 As QSSSystem.GUI.Controls.QSSLabel
    ''' <summary>
    ''' This field is declared Friend WithEvents like the masked boxes, so a Handles clause bound to
    ''' it follows whichever control is assigned.
    ''' </summary>
    Friend WithEvents txtName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' Birth date bounds come as a Start/End pair. With MaskedTextBox, Text may still hold literal
    ''' characters when the user typed nothing, depending on TextMaskFormat. Test MaskCompleted or
    ''' MaskFull, or exclude literals, before treating a box as filled.
    ''' </summary>
    Friend WithEvents mskBirthDateMDStart As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskBirthDateMDEnd As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' The End box is declared before the Start box here. Match these pairs by name, never by
    ''' position, and apply the same empty-mask check as for the birth date boxes.
    ''' </summary>
    Friend WithEvents mskLongBaseDateMDEnd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskLongBaseDateMDStart As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' This pair has the same Start/End shape and the same empty-mask caution as the pairs above.
    ''' </summary>
    Friend WithEvents mskAnnBaseDateMDEnd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskAnnBaseDateMDStart As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' Federal, state, city, county and local exemptions each have a From/To pair. The first two
    ''' pairs list From first, and the last three list To first. Code that walks these fields in
    ''' order would therefore swap bounds.
    ''' </summary>
    Friend WithEvents mskFederalExemptionRangeFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskFederalExemptionRangeTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskStateExemptionRangeFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskStateExemptionRangeTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCityExemptionRangeTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCityExemptionRangeFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCountyExemptionRangeTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCountyExemptionRangeFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskLocalExemptionRangeTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskLocalExemptionRangeFrom As System.Windows.Forms.MaskedTextBox

#Region " Declarations "

    ''' <summary>
    ''' This status strip manager starts as Nothing. It must be assigned before any status update
    ''' goes through it.
    ''' </summary>
    Dim _SSManager As QSSSystem.QSSNetBase.QSSStatusStripManager
    ''' <summary>
    ''' The working search spec has the same type as the entries in _SavedSearchesValuesArray. A
    ''' saved search and the current criteria therefore share one shape.
    ''' </summary>
    Dim _SearchSpec As Employee.EMPLOYEE_SEARCH_SPEC
    ''' <summary>
    ''' This flag and _HasStuffChanged are separate Booleans and both start False. Nothing in these
    ''' declarations ties them together, so setting one leaves the other unchanged.
    ''' </summary>
    Dim _isDirty As Boolean
    ''' <summary>
    ''' Both district strings start as Nothing. In VB, comparing Nothing = "" gives True, but
    ''' calling Length or Trim on Nothing throws, so use String.IsNullOrEmpty or compare with =
    ''' instead of member calls.
    ''' </summary>
    Dim _LogonDist As String
    Dim _selectedDist As String

    ''' <summary>
    ''' Nothing until assigned, so check for Nothing before indexing or looping over it.
    ''' </summary>
    Dim _DistrictsArray() As QSSSystem.Databases.PERPAY.DISTRICT

    'Dictionary of CURRENT app-wide and District masterfile data

    'Saved searches stuff
    Dim _SavedSearchesNamesArray() As String
    ''' <summary>
    ''' Neither saved search array is sized here. Both are Nothing until assigned, so check for
    ''' Nothing before reading Length or indexing.
    ''' </summary>
    Dim _SavedSearchesValuesArray() As Employee.EMPLOYEE_SEARCH_SPEC

    ''' <summary>
    ''' The calling form is Nothing until assigned, so check it before use. Holding this reference
    ''' keeps the caller reachable for as long as this form exists.
    ''' </summary>
    Private _callerForm As Form

    ''' <summary>
    ''' This is a second change flag, independent of _isDirty. Code that decides whether to prompt
    ''' or save must say which of the two it reads.
    ''' </summary>
    Private _HasStuffChanged As Boolean

    'Used to determine which masterfiles need to be provided by indexer
    Private _empTypeRequested As Boolean
    ''' <summary>
    ''' Like _empTypeRequested, these Boolean fields start False. Each masterfile therefore counts
    ''' as not requested until code sets its flag.
    ''' </summary>
    Private _bargainingUnitRequested As Boolean
    Private _ethnicRequested As Boolean
    Private _reportCodeRequested As Boolean


#End Region

End Class
