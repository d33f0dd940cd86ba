' Fills the fixed-choice combo boxes of an employee advanced-search form and handles changes to
' the saved-search and district selections. LoadHardCodedDropDowns gives every list a blank first
' entry and selects it, then orders the remaining entries by code or by description according to
' _sortMode. A saved-search selection maps its combo index to a stored search spec, or clears the
' form for index 0, and falls back to a cleared form if loading fails. A district selection
' filters the master files, requests job codes for that district and reloads master-file data.
' Both handlers disable the form while they work and obey shared suppression flags, and status
' text goes through DisplayMessage, which never throws.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Data

Partial Public Class frmEmployeeAdvancedSearch
    Inherits Form
    Implements IDataForm

#Region "  Private Declarations  "

    ''' <summary>
    ''' When True, handleDistrictChange returns at once, so code can change the district combo
    ''' without refiltering master files; because the flag is Shared, setting it affects every
    ''' instance of this form.
    ''' </summary>
    Private Shared _DonotRespondToDistrictChange As Boolean
    ''' <summary>
    ''' When True, handleSavedSearchIndexChanged returns at once; like the district flag it is
    ''' Shared across all instances of the form.
    ''' </summary>
    Private Shared _DonotRespondToSavedSearchIndexChanged As Boolean

#End Region

#Region " Load Hard Coded Drop Downs "

    ''' <summary>
    ''' Rebuilds each fixed list from scratch with Clear before adding items, so calling it again,
    ''' for example after _sortMode changes, never duplicates entries; every list ends with index 0,
    ''' the blank entry, selected.
    ''' </summary>
    Private Sub LoadHardCodedDropDowns()

        ' The blank first entry carries the value "" while "Exclude Terminated" carries a single
        ' space, so these two choices return different values even though neither shows a code.
        With Me.cmbTerminated
            .Clear()
            .AddItem(Space(1), "")
            .AddItem("Exclude Terminated", Space(1))
            .AddItem("Include Terminated", "I")
            .AddItem("Terminated Only", "O")
            .SelectedIndex = 0
        End With

        With Me.cmbGender
            .Clear()
            .AddItem(Space(1), Space(1))
            .AddItem("Female", "F")
            .AddItem("Male", "M")
            .SelectedIndex = 0
        End With

        ' The blank entry uses two spaces, the same width as the two-digit codes. Code order puts
        ' 23 before 32, while description order puts "Direct Deposit To Savings (32)" before
        ' "Prenote for Checking (23)".
        With Me.cmbBankTransactionType
            .Clear()
            .AddItem(Space(2), Space(2))
            If _sortMode = SortMode.ByCode Then
                .AddItem("00 - Check", "00")
                .AddItem("22 - Direct Deposit To Checking", "22")
                .AddItem("23 - Prenote for Checking", "23")
                .AddItem("32 - Direct Deposit To Savings", "32")
                .AddItem("33 - Prenote for Savings", "33")
                .AddItem("99 - Special Credit Union", "99")
            Else
                .AddItem("Check (00)", "00")
                .AddItem("Direct Deposit To Checking (22)", "22")
                .AddItem("Direct Deposit To Savings (32)", "32")
                .AddItem("Prenote for Checking (23)", "23")
                .AddItem("Prenote for Savings (33)", "33")
                .AddItem("Special Credit Union (99)", "99")
            End If
            .SelectedIndex = 0
        End With

        With Me.cmbState
            .Clear()
            ' The blank entry shows one space but carries two, the same width as the two-letter
            ' state codes.
            .AddItem(Space(1), Space(2))
            ' The two orders differ in places: IA comes before ID and IN by code, but Iowa follows
            ' Idaho and Indiana by name. Both branches add the same 51 codes.
            If _sortMode = SortMode.ByCode Then
                .AddItem("AK - Alaska", "AK")
                .AddItem("AL - Alabama", "AL")
                .AddItem("AR - Arkansas", "AR")
                .AddItem("AZ - Arizona", "AZ")
                .AddItem("CA - California", "CA")
                .AddItem("CO - Colorado", "CO")
                .AddItem("CT - Connecticut", "CT")
                .AddItem("DC - District of Columbia", "DC")
                .AddItem("DE - Delaware", "DE")
                .AddItem("FL - Florida", "FL")
                .AddItem("GA - Georgia", "GA")
                .AddItem("HI - Hawaii", "HI")
                .AddItem("IA - Iowa", "IA")
                .AddItem("ID - Idaho", "ID")
                .AddItem("IL - Illinois", "IL")
                .AddItem("IN - Indiana", "IN")
                .AddItem("KS - Kansas", "KS")
                .AddItem("KY - Kentucky", "KY")
                .AddItem("LA - Louisiana", "LA")
                .AddItem("MA - Massachusetts", "MA")
                .AddItem("MD - Maryland", "MD")
                .AddItem("ME - Maine", "ME")
                .AddItem("MI - Michigan", "MI")
                .AddItem("MN - Minnesota", "MN")
                .AddItem("MO - Missouri", "MO")
                .AddItem("MS - Mississippi", "MS")
                .AddItem("MT - Montana", "MT")
                .AddItem("NC - North Carolina", "NC")
                .AddItem("ND - North Dakota", "ND")
                .AddItem("NE - Nebraska", "NE")
                .AddItem("NH - New Hampshire", "NH")
                .AddItem("NJ - New Jersey", "NJ")
                .AddItem("NM - New Mexico", "NM")
                .AddItem("NV - Nevada", "NV")
                .AddItem("NY - New York", "NY")
                .AddItem("OH - Ohio", "OH")
                .AddItem("OK - Oklahoma", "OK")
                .AddItem("OR - Oregon", "OR")
                .AddItem("PA - Pennsylvania", "PA")
                .AddItem("RI - Rhode Island", "RI")
                .AddItem("SC - South Carolina", "SC")
                .AddItem("SD - South Dakota", "SD")
                .AddItem("TN - Tennessee", "TN")
                .AddItem("TX - Texas", "TX")
                .AddItem("UT - Utah", "UT")
                .AddItem("VA - Virgina", "VA")
                .AddItem("VT - Vermont", "VT")
                .AddItem("WA - Washington", "WA")
                .AddItem("WI - Wisconsin", "WI")
                .AddItem("WV - West Virginia", "WV")
                .AddItem("WY - Wyoming", "WY")
            Else
                .AddItem("Alabama (AL)", "AL")
                .AddItem("Alaska (AK)", "AK")
                .AddItem("Arizona (AZ)", "AZ")
                .AddItem("Arkansas (AR)", "AR")
                .AddItem("California (CA)", "CA")
                .AddItem("Colorado (CO)", "CO")
                .AddItem("Connecticut (CT)", "CT")
                .AddItem("Delaware (DE)", "DE")
                .AddItem("District of Columbia (DC)", "DC")
                .AddItem("Florida (FL)", "FL")
                .AddItem("Georgia (GA)", "GA")
                .AddItem("Hawaii (HI)", "HI")
                .AddItem("Idaho (ID)", "ID")
                .AddItem("Illinois (IL)", "IL")
                .AddItem("Indiana (IN)", "IN")
                .AddItem("Iowa (IA)", "IA")
                .AddItem("Kansas (KS)", "KS")
                .AddItem("Kentucky (KY)", "KY")
                .AddItem("Louisiana (LA)", "LA")
                .AddItem("Maine (ME)", "ME")
                .AddItem("Maryland (MD)", "MD")
                .AddItem("Massachusetts (MA)", "MA")
                .AddItem("Michigan (MI)", "MI")
                .AddItem("Minnesota (MN)", "MN")
                .AddItem("Mississippi (MS)", "MS")
                .AddItem("Missouri (MO)", "MO")
                .AddItem("Montana (MT)", "MT")
                .AddItem("Nebraska (NE)", "NE")
                .AddItem("Nevada (NV)", "NV")
                .AddItem("New Hampshire (NH)", "NH")
                .AddItem("New Jersey (NJ)", "NJ")
                .AddItem("New Mexico (NM)", "NM")
                .AddItem("New York (NY)", "NY")
                .AddItem("North Carolina (NC)", "NC")
                .AddItem("North Dakota (ND)", "ND")
                .AddItem("Ohio (OH)", "OH")
                .AddItem("Oklahoma (OK)", "OK")
                .AddItem("Oregon (OR)", "OR")
                .AddItem("Pennsylvania (PA)", "PA")
                .AddItem("Rhode Island (RI)", "RI")
                .AddItem("South Carolina (SC)", "SC")
                .AddItem("South Dakota (SD)", "SD")
                .AddItem("Tennessee (TN)", "TN")
                .AddItem("Texas (TX)", "TX")
                .AddItem("Utah (UT)", "UT")
                .AddItem("Vermont (VT)", "VT")
                .AddItem("Virgina (VA)", "VA")
                .AddItem("Washington (WA)", "WA")
                .AddItem("West Virginia (WV)", "WV")
                .AddItem("Wisconsin (WI)", "WI")
                .AddItem("Wyoming (WY)", "WY")
            End If
            .SelectedIndex = 0
        End With

        ' Federal exemption is the only exemption list with a third code, A; the state, county,
        ' city and local lists below offer only N and Y.
        With Me.cmbFederalExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If _sortMode = SortMode.ByCode Then
                .AddItem("A - Non-Resident/Alien", "A")
                .AddItem("N - Not Exempt from Tax", "N")
                .AddItem("Y - Exempt from Tax", "Y")
            Else
                .AddItem("Exempt from Tax (Y)", "Y")
                .AddItem("Non-Resident/Alien (A)", "A")
                .AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        With Me.cmbStateExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If _sortMode = SortMode.ByCode Then
                .AddItem("N - Not Exempt from Tax", "N")
                .AddItem("Y - Exempt from Tax", "Y")
            Else
                .AddItem("Exempt from Tax (Y)", "Y")
                .AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        With Me.cmbCountyExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If _sortMode = SortMode.ByCode Then
                .AddItem("N - Not Exempt from Tax", "N")
                .AddItem("Y - Exempt from Tax", "Y")
            Else
                .AddItem("Exempt from Tax (Y)", "Y")
                .AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        With Me.cmbCityExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If _sortMode = SortMode.ByCode Then
                .AddItem("N - Not Exempt from Tax", "N")
                .AddItem("Y - Exempt from Tax", "Y")
            Else
                .AddItem("Exempt from Tax (Y)", "Y")
                .AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        With Me.cmbLocalExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If _sortMode = SortMode.ByCode Then
                .AddItem("N - Not Exempt from Tax", "N")
                .AddItem("Y - Exempt from Tax", "Y")
            Else
                .AddItem("Exempt from Tax (Y)", "Y")
                .AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With
    End Sub

#End Region

#Region " Saved Searches "

    ''' <summary>
    ''' Loads the saved search chosen in tscmbSavedSearches into the form. Index 0 clears the form,
    ''' and any later index n reads entry n - 1 of _SavedSearchesValuesArray.
    ''' </summary>
    Private Sub handleSavedSearchIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Lets code repopulate or reselect the saved-search combo without reloading a search.
        If _DonotRespondToSavedSearchIndexChanged Then Return

        ' Disabling the form blocks further input while a search loads. Both the early return for
        ' index 0 and the Finally block re-enable it.
        Me.Enabled = False

        Dim selIdx As Integer

        selIdx = tscmbSavedSearches.SelectedIndex
        ' Recorded before loading, so the index is kept even when the load below fails and the
        ' form falls back to cleared.
        _LastSelectedSearchIdx = selIdx

        ' Index 0 is the entry with no stored spec, so it needs no array lookup.
        If selIdx = 0 Then
            Me.ClearForm()
            Me.Enabled = True
            Exit Sub
        End If

        'Everything below is "fault tolerant" programming
        'The last saved search may not exist any more - which could throw an unhandled exception
        'If we make a mistake - or the saved search file is corrupted - we should fallback
        'to "Everything" rather than throw the user out of the program via a unhandled exception
        Try
            ' With combo index 3 this reads _SavedSearchesValuesArray(2). An index of -1 (no
            ' selection) or one past the end of the array throws, and the form falls back to a
            ' full search below.
            _SearchSpec = _SavedSearchesValuesArray(selIdx - 1)
            ' Any exception raised while displaying the spec is caught below as well. If the array
            ' read succeeded but display failed, _SearchSpec already holds the new spec even
            ' though the form has been cleared.
            Me.DisplayData(_SearchSpec, True)
        Catch ex As Exception
            ' Clearing the form matches the index-0 path, so a failed load leaves the same state
            ' as choosing that entry, plus an explanatory status message.
            Me.ClearForm()
            DisplayMessage("The saved search could not be loaded; showing all employees.")
        Finally
            ' Runs after both the success and failure paths, so the form is never left disabled by
            ' this handler.
            Me.Enabled = True
        End Try
    End Sub

#End Region

#Region " District Combo Box "

    ''' <summary>
    ''' Reacts to a new district choice by reloading district-dependent data in a fixed order:
    ''' filter master files, fetch job codes, then load master-file data.
    ''' </summary>
    Private Sub handleDistrictChange(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Lets code set the district combo during setup without starting the reload below.
        If _DonotRespondToDistrictChange Then Return

        Me.Enabled = False

        ' The district code is the tag of the selected item, not its display text. It is kept in
        ' _selectedDist for the job-code request that follows.
        _selectedDist = qcbDistricts.ListItemTag(qcbDistricts.SelectedIndex)

        ' A status message is shown before each slow step so the user sees progress while the form
        ' is disabled.
        DisplayMessage("Filtering masterfiles, please wait...")
        FilterMasterFilesByDistrict(_selectedDist)

        DisplayMessage("Loading masterfiles, please wait...")

        ' The request carries the district code and a job code of six spaces, which fills that
        ' field with blanks. It is sent as its ToString form through the shared socket proxy.
        Dim thisJobCodeReq As New JobCodeRequest
        thisJobCodeReq.DistrictCode = _selectedDist
        thisJobCodeReq.JobCode = Space(6)
        GetJobCodes(EntryPoint._MySocketProxy, thisJobCodeReq.ToString)
        ' Runs after both the filter and the job-code request, so it loads data for the newly
        ' selected district.
        LoadMasterFileData()

        ClearMessage()

        Me.Enabled = True
    End Sub

#End Region

#Region " DisplayMessage and ClearMessage "

    ''' <summary>
    ''' Any exception from setting the panel text, such as a NullReferenceException when _SSManager
    ''' or its MessagePanel is Nothing, is swallowed, so a status update never interrupts the
    ''' handlers that call it.
    ''' </summary>
    Private Sub DisplayMessage(ByVal theMsg As String)
        Try
            _SSManager.MessagePanel.Text = theMsg
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the status by assigning Nothing to the panel text through DisplayMessage, so it never
    ''' throws either.
    ''' </summary>
    Private Sub ClearMessage()
        DisplayMessage(Nothing)
    End Sub

#End Region

End Class
