' Fills the choice lists on the employee advanced search dialog and handles changes to its
' saved-search and district selectors. LoadHardCodedDropDowns resets the terminated, gender, state
' and tax-exemption combo boxes on every call. It also builds three DataTables (bank transaction
' types, DPO codes and race codes) and hands them to user controls. SortMode decides both the
' label format and the order of entries. The comparison-operator combo boxes are filled only on
' the first call for each form instance, using a Static flag. The two event handlers disable the
' form while they reload data and report progress through DisplayMessage, which never lets a
' status-bar error escape.
Imports TELTANORSystem.Core
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI

Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form

#Region "Private Methods"

#Region "Form behavior"
    ''' <summary>
    ''' Can run more than once on the same form. Everything down to the Static flag is rebuilt or
    ''' re-sorted on each call, so a change to SortMode or to the race codes shows up, while the
    ''' operator lists keep the user's current choice after the first call.
    ''' </summary>
    Private Sub LoadHardCodedDropDowns()
        With cmbTerminated
            .Clear()
            ' The blank first row carries the tag "-", and "Exclude Terminated" carries a single
            ' space. A caller reading the tag can tell "nothing chosen" apart from "exclude".
            .AddItem(Space(1), "-")
            .AddItem("Exclude Terminated", Space(1))
            .AddItem("Include Terminated", "I")
            .AddItem("Terminated Only", "O")
            .SelectedIndex = 0
            ' Index 2 is "Include Terminated" (blank row 0, exclude 1, include 2, only 3). The
            ' main form's terminated checkbox therefore overrides the default blank choice.
            If _mainForm.chkTerminated.Checked Then
                .SelectedIndex = 2
            End If
        End With

        With cmbGender
            .Clear()
            ' Unlike the terminated list, the blank gender row's tag is a single space, the same
            ' as its display text.
            .AddItem(Space(1), Space(1))
            .AddItem("Female", "F")
            .AddItem("Male", "M")
            .SelectedIndex = 0
        End With

        With Banktrcdt
            ' Columns and rows are created together only while the table has no rows, so later
            ' calls keep the first set of six rows and skip this block.
            If .Rows.Count <= 0 Then
                Dim idCol As DataColumn = New DataColumn("Value", GetType(System.String))
                Banktrcdt.Columns.Add(idCol)
                idCol = New DataColumn("D", GetType(System.String))
                Banktrcdt.Columns.Add(idCol)
                ' These are computed columns. For the row {"22", "Direct Deposit To Checking"},
                ' Description gives "22 - Direct Deposit To Checking" and Description_n gives
                ' "Direct Deposit To Checking (22)". Both _c and _n return D unchanged when D is
                ' exactly two spaces.
                idCol = New DataColumn("Description", GetType(System.String), "Value + ' - ' + D")
                Banktrcdt.Columns.Add(idCol)
                idCol = New DataColumn("Description_c", GetType(System.String), "IIf(D = '  ', D, Value + ' - ' + D)")
                Banktrcdt.Columns.Add(idCol)
                idCol = New DataColumn("Description_n", GetType(System.String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                Banktrcdt.Columns.Add(idCol)
                Banktrcdt.AcceptChanges()

                ' "00 Check
                ' "22 Direct Deposit To Checking
                ' "23 Prenote for Checking
                ' "32 Direct Deposit To Savings
                ' "33 Prenote for Savings
                ' "99 Special Credit Union
                Banktrcdt.Rows.Add(New Object() {"00", "Check"})
                Banktrcdt.Rows.Add(New Object() {"22", "Direct Deposit To Checking"})
                Banktrcdt.Rows.Add(New Object() {"23", "Prenote for Checking"})
                Banktrcdt.Rows.Add(New Object() {"32", "Direct Deposit To Savings"})
                Banktrcdt.Rows.Add(New Object() {"33", "Prenote for Savings"})
                Banktrcdt.Rows.Add(New Object() {"99", "Special Credit Union"})
                ' Marks the six added rows as Unchanged, so the table carries no pending Added row
                ' states.
                Banktrcdt.AcceptChanges()
            End If
        End With

        With ucBankTRType
            ' The sort is set again on each call, so a change to SortMode reorders the same table.
            ' By code the order is 00, 22, 23, 32, 33, 99. By name it is Check, Direct Deposit To
            ' Checking, Direct Deposit To Savings, Prenote for Checking, Prenote for Savings,
            ' Special Credit Union.
            Banktrcdt.DefaultView.Sort = IIf(SortMode = MasterfileSortMode.ByCode, "Value ASC", "D ASC")
            ' The control is given the table only once. Later calls change only the table's
            ' DefaultView sort, not the control's binding.
            If .CurrDataTable Is Nothing Then .CurrDataTable = Banktrcdt
        End With

        With Dpocdt
            If .Rows.Count <= 0 Then
                Dim idCol As DataColumn = New DataColumn("Value", GetType(System.String))
                Dpocdt.Columns.Add(idCol)
                idCol = New DataColumn("D", GetType(System.String))
                Dpocdt.Columns.Add(idCol)
                idCol = New DataColumn("Description", GetType(System.String), "Value + ' - ' + D")
                Dpocdt.Columns.Add(idCol)
                idCol = New DataColumn("Description_c", GetType(System.String), "IIf(D = '  ', D, Value + ' - ' + D)")
                Dpocdt.Columns.Add(idCol)
                idCol = New DataColumn("Description_n", GetType(System.String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                Dpocdt.Columns.Add(idCol)
                Dpocdt.AcceptChanges()

                ' Codes are two characters wide, so single-letter codes are padded with a trailing
                ' space while D holds the bare letter. For example, Description for this row is "D
                ' - D" (Value "D " plus " - " plus "D").
                .Rows.Add(New Object() {"D ", "D"})
                .Rows.Add(New Object() {"XP", "XP"})
                .Rows.Add(New Object() {"XR", "XR"})
                .Rows.Add(New Object() {"XS", "XS"})
                .Rows.Add(New Object() {"XA", "XA"})
                .Rows.Add(New Object() {"N ", "N"})
                .Rows.Add(New Object() {"RP", "RP"})
                .Rows.Add(New Object() {"RR", "RR"})
                .Rows.Add(New Object() {"RS", "RS"})
                .Rows.Add(New Object() {"RA", "RA"})
                .AcceptChanges()
            End If
        End With

        With ucDPO
            ' The same code-or-name sort rule as the bank transaction table, applied to the DPO
            ' view.
            Dpocdt.DefaultView.Sort = IIf(SortMode = MasterfileSortMode.ByCode, "Value ASC", "D ASC")
            If .CurrDataTable Is Nothing Then .CurrDataTable = Dpocdt
        End With

        Dim idCol2 As DataColumn
        With Racecdt
            ' This check uses the column count, not the row count, because the race rows are
            ' cleared on every call. A row-count test would try to add the columns again once the
            ' table exists.
            If .Columns.Count <= 0 Then
                idCol2 = New DataColumn("Value", GetType(System.String))
                Racecdt.Columns.Add(idCol2)
                idCol2 = New DataColumn("D", GetType(System.String))
                Racecdt.Columns.Add(idCol2)
                idCol2 = New DataColumn("Description", GetType(System.String), "Value + ' - ' + D")
                Racecdt.Columns.Add(idCol2)
                idCol2 = New DataColumn("Description_c", GetType(System.String), "IIf(D = '  ', D, Value + ' - ' + D)")
                Racecdt.Columns.Add(idCol2)
                idCol2 = New DataColumn("Description_n", GetType(System.String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                Racecdt.Columns.Add(idCol2)
                Racecdt.AcceptChanges()
            End If

            ' Race rows come from _RACE at run time, not from a fixed list, and are rebuilt on every
            ' call.
            Dim theArray() As String = _RACE.ValidRaceCodes()
            ' The rows are cleared before the Nothing check. If ValidRaceCodes returns Nothing,
            ' the race table is left empty instead of keeping the codes from the previous call.
            Racecdt.Rows.Clear()
            Dim idx As Integer
            Dim theCode As String
            Dim theName As String
            Dim theDesc As String
            If Not theArray Is Nothing Then
                ' UBound gives the last index, so the loop covers every element. A zero-length
                ' array gives UBound -1 and the loop body never runs.
                For idx = 0 To UBound(theArray)
                    theCode = theArray(idx)
                    ' Eight spaces is the description whenever HaveRACENMUsersec is false. In that
                    ' case every row has the same D, and sorting by name puts them in no
                    ' meaningful order.
                    theDesc = Space(8)
                    If _RACENM.HaveRACENMUsersec Then
                        theName = _RACENM.RaceName(theArray(idx))
                        ' If a race name lookup returns blank or whitespace, the code itself is
                        ' used as the description. A code "X" with no name becomes the row {"X",
                        ' "X"}.
                        If Not String.IsNullOrEmpty(Trim(theName)) Then
                            theDesc = theName
                        Else
                            theDesc = theCode
                        End If
                    End If

                    Racecdt.Rows.Add(New Object() {theCode, theDesc})
                Next
                ' Called only when rows were actually added. A Nothing array leaves the cleared
                ' table without this call.
                Racecdt.AcceptChanges()
            End If

        End With

        With ucRace
            ' The sort is reapplied after the race rows are rebuilt, so the new rows appear in the
            ' order chosen by SortMode.
            Racecdt.DefaultView.Sort = IIf(SortMode = MasterfileSortMode.ByCode, "Value ASC", "D ASC")
            If .CurrDataTable Is Nothing Then .CurrDataTable = Racecdt
        End With

        With cmbState
            .Clear()
            ' The blank state row's tag is two spaces, matching the two-character width of state
            ' codes. The exemption lists use a single space instead.
            .AddItem(Space(1), Space(2))
            ' Both branches add the same 51 tags (50 states plus DC). Only the label style and
            ' order differ: "AK - Alaska" sorted by code, or "Alaska (AK)" sorted by name. A
            ' selection must therefore be matched by tag, not by index, which differs between the
            ' two modes.
            If SortMode = MasterfileSortMode.ByCode Then
                cmbState.AddItem("AK - Alaska", "AK")
                cmbState.AddItem("AL - Alabama", "AL")
                cmbState.AddItem("AR - Arkansas", "AR")
                cmbState.AddItem("AZ - Arizona", "AZ")
                cmbState.AddItem("CA - California", "CA")
                cmbState.AddItem("CO - Colorado", "CO")
                cmbState.AddItem("CT - Connecticut", "CT")
                cmbState.AddItem("DC - District of Columbia", "DC")
                cmbState.AddItem("DE - Delaware", "DE")
                cmbState.AddItem("FL - Florida", "FL")
                cmbState.AddItem("GA - Georgia", "GA")
                cmbState.AddItem("HI - Hawaii", "HI")
                cmbState.AddItem("IA - Iowa", "IA")
                cmbState.AddItem("ID - Idaho", "ID")
                cmbState.AddItem("IL - Illinois", "IL")
                cmbState.AddItem("IN - Indiana", "IN")
                cmbState.AddItem("KS - Kansas", "KS")
                cmbState.AddItem("KY - Kentucky", "KY")
                cmbState.AddItem("LA - Louisiana", "LA")
                cmbState.AddItem("MA - Massachusetts", "MA")
                cmbState.AddItem("MD - Maryland", "MD")
                cmbState.AddItem("ME - Maine", "ME")
                cmbState.AddItem("MI - Michigan", "MI")
                cmbState.AddItem("MN - Minnesota", "MN")
                cmbState.AddItem("MO - Missouri", "MO")
                cmbState.AddItem("MS - Mississippi", "MS")
                cmbState.AddItem("MT - Montana", "MT")
                cmbState.AddItem("NC - North Carolina", "NC")
                cmbState.AddItem("ND - North Dakota", "ND")
                cmbState.AddItem("NE - Nebraska", "NE")
                cmbState.AddItem("NH - New Hampshire", "NH")
                cmbState.AddItem("NJ - New Jersey", "NJ")
                cmbState.AddItem("NM - New Mexico", "NM")
                cmbState.AddItem("NV - Nevada", "NV")
                cmbState.AddItem("NY - New York", "NY")
                cmbState.AddItem("OH - Ohio", "OH")
                cmbState.AddItem("OK - Oklahoma", "OK")
                cmbState.AddItem("OR - Oregon", "OR")
                cmbState.AddItem("PA - Pennsylvania", "PA")
                cmbState.AddItem("RI - Rhode Island", "RI")
                cmbState.AddItem("SC - South Carolina", "SC")
                cmbState.AddItem("SD - South Dakota", "SD")
                cmbState.AddItem("TN - Tennessee", "TN")
                cmbState.AddItem("TX - Texas", "TX")
                cmbState.AddItem("UT - Utah", "UT")
                cmbState.AddItem("VA - Virgina", "VA")
                cmbState.AddItem("VT - Vermont", "VT")
                cmbState.AddItem("WA - Washington", "WA")
                cmbState.AddItem("WI - Wisconsin", "WI")
                cmbState.AddItem("WV - West Virginia", "WV")
                cmbState.AddItem("WY - Wyoming", "WY")
            Else
                cmbState.AddItem("Alabama (AL)", "AL")
                cmbState.AddItem("Alaska (AK)", "AK")
                cmbState.AddItem("Arizona (AZ)", "AZ")
                cmbState.AddItem("Arkansas (AR)", "AR")
                cmbState.AddItem("California (CA)", "CA")
                cmbState.AddItem("Colorado (CO)", "CO")
                cmbState.AddItem("Connecticut (CT)", "CT")
                cmbState.AddItem("Delaware (DE)", "DE")
                cmbState.AddItem("District of Columbia (DC)", "DC")
                cmbState.AddItem("Florida (FL)", "FL")
                cmbState.AddItem("Georgia (GA)", "GA")
                cmbState.AddItem("Hawaii (HI)", "HI")
                cmbState.AddItem("Idaho (ID)", "ID")
                cmbState.AddItem("Illinois (IL)", "IL")
                cmbState.AddItem("Indiana (IN)", "IN")
                cmbState.AddItem("Iowa (IA)", "IA")
                cmbState.AddItem("Kansas (KS)", "KS")
                cmbState.AddItem("Kentucky (KY)", "KY")
                cmbState.AddItem("Louisiana (LA)", "LA")
                cmbState.AddItem("Maine (ME)", "ME")
                cmbState.AddItem("Maryland (MD)", "MD")
                cmbState.AddItem("Massachusetts (MA)", "MA")
                cmbState.AddItem("Michigan (MI)", "MI")
                cmbState.AddItem("Minnesota (MN)", "MN")
                cmbState.AddItem("Mississippi (MS)", "MS")
                cmbState.AddItem("Missouri (MO)", "MO")
                cmbState.AddItem("Montana (MT)", "MT")
                cmbState.AddItem("Nebraska (NE)", "NE")
                cmbState.AddItem("Nevada (NV)", "NV")
                cmbState.AddItem("New Hampshire (NH)", "NH")
                cmbState.AddItem("New Jersey (NJ)", "NJ")
                cmbState.AddItem("New Mexico (NM)", "NM")
                cmbState.AddItem("New York (NY)", "NY")
                cmbState.AddItem("North Carolina (NC)", "NC")
                cmbState.AddItem("North Dakota (ND)", "ND")
                cmbState.AddItem("Ohio (OH)", "OH")
                cmbState.AddItem("Oklahoma (OK)", "OK")
                cmbState.AddItem("Oregon (OR)", "OR")
                cmbState.AddItem("Pennsylvania (PA)", "PA")
                cmbState.AddItem("Rhode Island (RI)", "RI")
                cmbState.AddItem("South Carolina (SC)", "SC")
                cmbState.AddItem("South Dakota (SD)", "SD")
                cmbState.AddItem("Tennessee (TN)", "TN")
                cmbState.AddItem("Texas (TX)", "TX")
                cmbState.AddItem("Utah (UT)", "UT")
                cmbState.AddItem("Vermont (VT)", "VT")
                cmbState.AddItem("Virgina (VA)", "VA")
                cmbState.AddItem("Washington (WA)", "WA")
                cmbState.AddItem("West Virginia (WV)", "WV")
                cmbState.AddItem("Wisconsin (WI)", "WI")
                cmbState.AddItem("Wyoming (WY)", "WY")
            End If
            ' Every call leaves the blank row selected, discarding any earlier state choice.
            .SelectedIndex = 0
        End With

        With cmbFederalExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If SortMode = MasterfileSortMode.ByCode Then
                ' The federal list has three codes (A, N, Y), while the state, county, city and
                ' local lists have only N and Y. Sorted by name, the federal order becomes Y, A, N
                ' because "Exempt" sorts before "Non-Resident" and "Not Exempt".
                cmbFederalExempt.AddItem("A - Non-Resident/Alien", "A")
                cmbFederalExempt.AddItem("N - Not Exempt from Tax", "N")
                cmbFederalExempt.AddItem("Y - Exempt from Tax", "Y")
            Else
                cmbFederalExempt.AddItem("Exempt from Tax (Y)", "Y")
                cmbFederalExempt.AddItem("Non-Resident/Alien (A)", "A")
                cmbFederalExempt.AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        With cmbStateExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If SortMode = MasterfileSortMode.ByCode Then
                cmbStateExempt.AddItem("N - Not Exempt from Tax", "N")
                cmbStateExempt.AddItem("Y - Exempt from Tax", "Y")
            Else
                cmbStateExempt.AddItem("Exempt from Tax (Y)", "Y")
                cmbStateExempt.AddItem("Not Exempt from Tax (N)", "N")
            End If
            ' As with the other exemption lists, the blank row with a single-space tag is selected
            ' by default.
            .SelectedIndex = 0
        End With

        With cmbCountyExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If SortMode = MasterfileSortMode.ByCode Then
                cmbCountyExempt.AddItem("N - Not Exempt from Tax", "N")
                cmbCountyExempt.AddItem("Y - Exempt from Tax", "Y")
            Else
                cmbCountyExempt.AddItem("Exempt from Tax (Y)", "Y")
                cmbCountyExempt.AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        With cmbCityExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If SortMode = MasterfileSortMode.ByCode Then
                cmbCityExempt.AddItem("N - Not Exempt from Tax", "N")
                cmbCityExempt.AddItem("Y - Exempt from Tax", "Y")
            Else
                cmbCityExempt.AddItem("Exempt from Tax (Y)", "Y")
                cmbCityExempt.AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        With cmbLocalExempt
            .Clear()
            .AddItem(Space(1), Space(1))
            If SortMode = MasterfileSortMode.ByCode Then
                cmbLocalExempt.AddItem("N - Not Exempt from Tax", "N")
                cmbLocalExempt.AddItem("Y - Exempt from Tax", "Y")
            Else
                cmbLocalExempt.AddItem("Exempt from Tax (Y)", "Y")
                cmbLocalExempt.AddItem("Not Exempt from Tax (N)", "N")
            End If
            .SelectedIndex = 0
        End With

        ' In an instance method a VB Static local is kept per form instance. The operator lists
        ' below are filled on the first call for each dialog and skipped on every later call.
        Static _LoadedHardCodedDDsOnce As Boolean = False
        ' Returning here keeps the user's operator choices when the lists above are reloaded.
        If _LoadedHardCodedDDsOnce Then Exit Sub

        With cmbEmpTypeOP
            .Clear()
            ' Each operator list holds the same four entries with integer tags 0 to 3 in the order
            ' shown, so a selected index equals its tag.
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbJobCatOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbJobCodeOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbRepCodeOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbLeaveGrpOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbEthnicCodeOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbRaceEthnicOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbRaceOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbWorkLocOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbBargainingUnitOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbTerminationReasonOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbPayLocOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbPayCodeOP
            ' Same four operators and tags as the other operator lists.
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbControlGrpOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbRetSysOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbBankTRTypeOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbWorkCalendarOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbSalaryScheduleOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbPayScheduleOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        With cmbStatDedProfileOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With

        ' The last operator list. Its values must stay in the same order as the others, because
        ' the index-equals-tag rule holds only while the order is unchanged.
        With cmbDPOOP
            .Clear()
            .AddItem("EQ", 0)
            .AddItem("NE", 1)
            .AddItem("IB", 2)
            .AddItem("NI", 3)
            .SelectedIndex = 0
        End With
        ' The flag is set only after every operator list is filled. If an exception stops the
        ' method earlier, the next call fills the operator lists again.
        _LoadedHardCodedDDsOnce = True
    End Sub

    ''' <summary>
    ''' Loads the chosen saved search into the dialog. Index 0 means no saved search, and choosing
    ''' it clears the form.
    ''' </summary>
    Private Sub handleSavedSearchIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Lets code change the saved-search selection without loading anything.
        If _DonotRespondToSavedSearchIndexChanged Then Exit Sub

        Me.Enabled = False
        ' The index is recorded before loading, so _LastSelectedSearchIdx changes even when the
        ' load then fails.
        Dim theSavedSearchIdx As Integer = tscmbSavedSearches.SelectedIndex
        _LastSelectedSearchIdx = theSavedSearchIdx
        ' This branch exits before the Try block, so it must re-enable the form itself; the
        ' Finally block does not cover it.
        If theSavedSearchIdx = 0 Then
            ClearForm()
            Me.Enabled = True
            Exit Sub
        End If

        Try
            ' Saved searches start at list index 1 but at array element 0. List item 3 loads
            ' element 2. A clone is loaded, as saving stores one, so later edits and searches on
            ' the dialog do not change the saved search.
            SearchSpec = CType(_SavedSearchesValuesArray(theSavedSearchIdx - 1).Clone, Employee.EMPLOYEE_SEARCH_SPEC_EX)
            ' Compares the district stored in the saved spec with the district currently chosen on
            ' the dialog. DisplayDataEx receives the result.
            Dim isSameDist As Boolean = (SelectedDist = SearchSpec.District)
            DisplayDataEx(SearchSpec, isSameDist)
        Catch ex As Exception
            ClearForm()
            DisplayMessage("The saved search could not be loaded.")
        Finally
            ' Re-enables the form whether the load succeeded or failed.
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Refilters and reloads the masterfile data for the newly chosen district. The flag check lets
    ''' code set the district without starting this reload.
    ''' </summary>
    Private Sub handleDistrictChange(ByVal sender As Object, ByVal e As System.EventArgs)
        If _DonotRespondToDistrictChange Then Exit Sub
        Me.Enabled = False
        ' The district code is read from the selected item's tag, not its display text.
        SelectedDist = CStr(cmbDistrict.ListItemTag(cmbDistrict.SelectedIndex))
        DisplayMessage("Filtering masterfiles, please wait...")
        ' Filtering runs before loading, so the reload that follows uses the new district. Each
        ' step first shows its own status message.
        FilterMasterFilesByDistrictEx(SelectedDist)
        DisplayMessage("Loading masterfiles, please wait...")
        LoadMasterFileDataEx(True, False, False)
        ClearMessage()
        Me.Enabled = True
    End Sub
#End Region
#Region "Strutured Status Bar"
    ''' <summary>
    ''' Any exception from the status bar (for example, if _SSManager is not yet set) is swallowed,
    ''' so a status update never interrupts the caller.
    ''' </summary>
    Private Sub DisplayMessage(ByVal theMsg As String)
        Try
            _SSManager.MessagePanel.Text = theMsg
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearMessage()
        ' Clears the status text by passing Nothing through DisplayMessage, so clearing gets the
        ' same exception suppression.
        DisplayMessage(Nothing)
    End Sub
#End Region

#End Region
End Class
