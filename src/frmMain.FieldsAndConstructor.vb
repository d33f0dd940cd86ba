' Holds the main form's state and builds the form. The constructor runs the designer setup, turns
' on visual styles and lets focus leave a control that fails validation. Closing the form ends the
' whole process.
Imports TELTANORSystem.Common.TELTANORExceptionHandling
Imports TELTANORSystem.Common.Security
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmMain
    Inherits Form
    Implements ITerminator

#Region "Declarations"

#Region "Controls"

#End Region

#Region "Private Fields (esp. Declaration of Instance Members)"

    Private WithEvents _myRecentlyViewedEmployeesMgr As RecentlyViewedEmployeesManager

    Private _GridIndex As Integer = 0

    Private _IsSearching As Boolean = False
    Private _IsForcedTermination As Boolean = False
    Private _UserClickedOnCheckBox As Boolean = False
    Private _UserRightClicked As Boolean = False
    Private _UserExpandingSpeedLinks As Boolean = False

    ''' <summary>
    ''' These 36 keys are accepted as hot keys: the letters A to Z, then the digits 1 to 9 followed
    ''' by 0.
    ''' </summary>
    Private _ValidHotKeys() As Keys = {Keys.A, Keys.B, Keys.C, Keys.D, _
                                       Keys.E, Keys.F, Keys.G, Keys.H, _
                                       Keys.I, Keys.J, Keys.K, Keys.L, _
                                       Keys.M, Keys.N, Keys.O, Keys.P, _
                                       Keys.Q, Keys.R, Keys.S, Keys.T, _
                                       Keys.U, Keys.V, Keys.W, Keys.X, _
                                       Keys.Y, Keys.Z, Keys.D1, Keys.D2, _
                                       Keys.D3, Keys.D4, Keys.D5, Keys.D6, _
                                       Keys.D7, Keys.D8, Keys.D9, Keys.D0}

    ''' <summary>
    ''' A new form starts with Windows colors and in Lookup mode.
    ''' </summary>
    Private _EmpColorMode As ColorMode = ColorMode.WindowsColors
    Private _CurrDataFormMode As Program_Modes = Program_Modes.Lookup

    Private _HasAdvancedSearchChanged As Boolean = False
    Private _HasAdvancedSearchChangedX As Boolean = False
    Private _HasAppSettingsManagerChanged As Boolean = False

    Private _CanChangeGlobalSettings As Boolean = False

#End Region

    Private ssncalled As Boolean = False

    Friend WithEvents MyFavoritesManager As New FavoritesManager

#End Region

    ''' <summary>
    ''' InitializeComponent runs before the settings below, so the designer's controls already exist
    ''' when they are applied.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        System.Windows.Forms.Application.EnableVisualStyles()
        ' Controls are still validated when they lose focus, but focus can move on even if
        ' validation fails.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange


    End Sub

#Region "Form Events"

#Region "Forms Designer Event Handlers"

    ''' <summary>
    ''' End stops the process at once, so no Finally blocks or later form events run once this
    ''' window closes.
    ''' </summary>
    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


        End

    End Sub


#End Region

#End Region


End Class
