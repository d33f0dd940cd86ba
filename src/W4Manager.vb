' Wraps a set of blocking server requests for the payroll master record and its related lookups
' and save, plus the fixed-width structures that serialize each request and parse each reply.
' Every request follows one order: configure the shared _SCB callback (caching, record reset,
' status suppression), attach a dedicated reply handler and HandleTimeout, raise _IsSearching (or
' _IsProcessing for SaveW4Record), reset a shared result field, send a numbered command and option
' on the HRE/HRPPMN/GENERAL task, spin on Application.DoEvents until the handler or HandleTimeout
' lowers the flag, then detach both handlers and return the shared field. Because the flags, _SCB
' and the result fields are shared, only one request can be outstanding at a time, and IsBusy
' exposes that state. GetW4Record chains several of these requests, while the tax table, edit
' validation and DPO members check values against fetched tables.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Databases.PERPAY

Partial Public Class W4Manager

    ''' <summary>
    ''' Filled once, when the class's shared fields are first initialized, from
    ''' ProcessRequestForUSERSEC with the PAYCTL key and the arguments 1 and 70;
    ''' IsDefPayBalAvailable inspects only its third character, and no code here reads it again.
    ''' </summary>
    Private Shared _USERSEC_PAYCTL As String = TELTANORClass.ProcessRequestForUSERSEC("PAYCTL", 1, 70)

    ''' <summary>
    ''' _IsSearching covers every lookup and _IsProcessing covers SaveW4Record; each request sets
    ''' its flag just before sending and loops until a reply handler or HandleTimeout clears it, so
    ''' these flags are the only signal that a reply has arrived.
    ''' </summary>
    Private Shared _IsSearching As Boolean
    Private Shared _IsProcessing As Boolean

    Public Shared ReadOnly Property IsBusy() As Boolean
        Get
            ' True while any lookup or save is waiting. All requests share _SCB, these flags and
            ' the result fields, so a new request started from an event during another's DoEvents
            ' loop would replace the first one's state; callers can check this before issuing one.
            Return _IsSearching Or _IsProcessing
        End Get
    End Property

    ''' <summary>
    ''' One shared result slot per query: the Get function resets its slot before sending, the
    ''' matching Process handler fills it from the cached records, and the Get function returns
    ''' whatever the slot holds after the wait, so a timeout or an empty reply returns the reset
    ''' value.
    ''' </summary>
    Private Shared _GetPPMRecordResult As M_PAYROLL_MASTER
    Private Shared _GetW4RecordErrInfo As String
    Private Shared _GetDefPayBalanceResult As String
    Private Shared _GetDefPayBalanceErrInfo As String
    Private Shared _GetLinkedPayCodesResult() As PAY_CODE_RECORD
    Private Shared _GetLinkedPaySchedulesResult() As PAY_SCHEDULE_RECORD
    Private Shared _GetLinkedStatDedProfilesResult() As STAT_DED_PROFILE_RECORD
    Private Shared _GetLinkedDeductionSchedulesResult() As DEDUCTION_SCHEDULES_RECORD
    Private Shared _GetSMFRecordResult As SMF_RECORD
    Private Shared _GetPCLIBRecordResult As PCLIB_RECORD
    Private Shared _GetTaxCCMaritalStatusTableResult As TAX_CC_MS_TABLE
    Private Shared _IsW4NewResult As Boolean
    Private Shared _GetPayrollEditValidationInfoResult As PAYROLL_EDIT_VALIDATION_INFO
    Private Shared _SaveW4RecordResult As Boolean
    Private Shared _SaveW4RecordErrInfo As String


#Region "Payroll Edit Validation Utilities"
    ''' <summary>
    ''' Sends command 13 option 04 with the serialized request and blocks until
    ''' ProcessGetPayrollEditValidationInfo or HandleTimeout clears _IsSearching. On timeout or a
    ''' status other than 03 the result is a default structure whose _allowUpdate is False, unlike a
    ''' parsed empty reply, where SetDefaults makes it True.
    ''' </summary>
    Friend Shared Function GetPayrollEditValidationInfo(ByRef SearchSocket As TELTANORSocketProxy, parms As PAYROLL_EDIT_VALIDATION_REQUEST_BUFFER, ByRef opErrInfo As String) As PAYROLL_EDIT_VALIDATION_INFO
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        ' Caching makes _SCB collect the reply records for the handler to read from _SCB.Records;
        ' ResetRecords runs first so records from a previous request are not read as part of this
        ' one.
        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = False
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetPayrollEditValidationInfo
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "13", "04", "00", "N", theParms)
        _IsSearching = True
        _GetPayrollEditValidationInfoResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        ' Spins until the handler or HandleTimeout clears _IsSearching; DoEvents keeps window
        ' messages flowing meanwhile, and the loop has no limit of its own, so it ends only
        ' through one of those two handlers.
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        ' The handler normally detaches itself on a matching reply; removing again here covers the
        ' timeout path, and each removal sits in its own Try so both are attempted either way.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayrollEditValidationInfo
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _GetPayrollEditValidationInfoResult
    End Function

    ''' <summary>
    ''' Handles the 13/04 reply: the cached records joined are the list of edit errors.
    ''' </summary>
    Private Shared Sub ProcessGetPayrollEditValidationInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' _SCB is shared, so this handler can see replies to other commands; those are ignored
        ' without clearing _IsSearching, so the wait continues.
        If MH.strCmd <> "13" OrElse MH.strOption <> "04" Then Exit Sub
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayrollEditValidationInfo
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Only status 03 produces a result; any other status for 13/04 still ends the wait below,
        ' leaving the result at Nothing.
        If MH.strStatus = "03" Then
            Dim RecArray() As String = _SCB.Records
            ' An empty cache gives a parsed empty reply: zero errors, no list and updates allowed.
            If RecArray(LBound(RecArray)) Is Nothing Then
                _GetPayrollEditValidationInfoResult = New PAYROLL_EDIT_VALIDATION_INFO("")
            Else
                ' Records are concatenated without separators so FromString cuts the whole reply
                ' into 89-character entries; for example records of 89 and 178 characters yield
                ' three entries.
                _GetPayrollEditValidationInfoResult = New PAYROLL_EDIT_VALIDATION_INFO(Join(RecArray, ""))
            End If
        End If
        _IsSearching = False
    End Sub

    ''' <summary>
    ''' Parsed outcome of an edit validation: _errorResults holds _noOfErrors entries in reply
    ''' order, and _allowUpdate becomes False as soon as one entry has type E.
    ''' </summary>
    Friend Structure PAYROLL_EDIT_VALIDATION_INFO
        Public _noOfErrors As Integer
        Public _allowUpdate As Boolean
        Public _errorResults() As PAYROLL_EDIT_VALIDATION_RESULT_ENTRY

        Public Sub New(buffer As String)
            FromString(buffer)
        End Sub

        ''' <summary>
        ''' Called first by FromString so a reused instance starts clean; _allowUpdate defaults to
        ''' True, meaning a reply without E entries permits the update.
        ''' </summary>
        Private Sub SetDefaults()
            _noOfErrors = 0
            _allowUpdate = True
            _errorResults = Nothing
        End Sub

        Friend Sub FromString(buffer As String)
            SetDefaults()

            ' A blank or null buffer, or one shorter than a single 89-character entry, leaves the
            ' defaults: no errors and updates allowed.
            If String.IsNullOrEmpty(Trim(buffer)) Then
                Return
            End If

            If buffer.Length < PAYROLL_EDIT_VALIDATION_RESULT_ENTRY.BUFFERSIZE Then
                Return
            End If

            ' The buffer is cut into BUFFERSIZE pieces; a Nothing or empty result again leaves the
            ' defaults.
            Dim theErrArray() As String = SplitStringIntoFixedSizeStringArray(buffer, PAYROLL_EDIT_VALIDATION_RESULT_ENTRY.BUFFERSIZE)
            If theErrArray Is Nothing Then
                Return
            ElseIf theErrArray.Length = 0 Then
                Return
            End If

            Dim X As String
            Dim errItm As PAYROLL_EDIT_VALIDATION_RESULT_ENTRY
            ' Entries are read in order until a blank piece or an entry of type N ends the list;
            ' e.g. pieces typed S, E, N, S give _noOfErrors 2 and _allowUpdate False, and the
            ' trailing S is never read.
            For Each X In theErrArray
                If String.IsNullOrEmpty(Trim(X)) Then
                    Exit For
                End If

                ' A piece shorter than 89 characters is left unparsed by the entry's FromString,
                ' so its ErrorType is Nothing, it does not match N, and it is still added as an
                ' error.
                errItm = New PAYROLL_EDIT_VALIDATION_RESULT_ENTRY(X)
                If errItm.ErrorType = "N" Then
                    Exit For
                End If

                ' The array grows by one per entry, indexed by the running count, so _errorResults
                ' has exactly _noOfErrors elements, or is Nothing when the count is zero.
                ReDim Preserve _errorResults(_noOfErrors)
                _errorResults(_noOfErrors) = errItm
                Try
                    ' Only E entries block the update; S entries are listed but leave _allowUpdate
                    ' as it was.
                    If errItm.ErrorType = "E" Then
                        _allowUpdate = False
                    End If
                Catch ex As Exception
                End Try
                _noOfErrors += 1
            Next X
        End Sub
    End Structure

    ''' <summary>
    ''' Request for command 13/04, serialized by ToString as district, theFY, edit type, count of
    ''' rule entries, a 700-character table of rule pieces and 20 reserved blanks.
    ''' </summary>
    Friend Structure PAYROLL_EDIT_VALIDATION_REQUEST_BUFFER
        Private _District As String ' QS_D_INST_COM_LOOK_UP
        Private _FY As String ' YOUR FISCAL YEAR
        Private _EditType As String ' EDIT PAYROLL PRELIMINARY EDIT TYPE C≠ CHECKS EDIT TYPE B= BEFORE POSTING EDIT TYPE A= AFTER POSTING EDIT
        Private _NoOfFiledsUpdated As String ' NO OF WS-PERT-TABLE ENTRIES IN USE
        Private _PERTableEntries() As PAYROLL_EDIT_RULES_TABLE_ENTRY
        Private _RFU As String
        ''' <summary>
        ''' The 700-character table area holds up to 50 rule entries of 14 characters each (50 x 14
        ''' = 700).
        ''' </summary>
        Friend Shared ReadOnly BUFFERSIZE As Integer = 728 '2+2+2+2+700+20
        Public Sub New(theDist As String, theFY As String, EditType As String, noOfUpdates As Integer, PETableEntries() As PAYROLL_EDIT_RULES_TABLE_ENTRY)
            _District = theDist
            _FY = theFY
            _EditType = EditType
            ' Formats the count with at least two digits, e.g. 3 gives 03; ToString then fits it
            ' into two characters.
            _NoOfFiledsUpdated = Format(noOfUpdates, "00")
            _PERTableEntries = PETableEntries
            _RFU = Space(20)
        End Sub

        ''' <summary>
        ''' Each part goes through GetFixedLengthString with its width, so the output totals 728
        ''' characters (2+2+2+2+700+20) as long as that helper returns exactly the requested width;
        ''' BUFFERSIZE itself only sets the builder's starting capacity.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim buffer As New System.Text.StringBuilder(BUFFERSIZE)
            Dim tableString As String = Nothing
            Dim tableBuffer As New System.Text.StringBuilder
            With buffer
                .Append(GetFixedLengthString(_District, 2))
                .Append(GetFixedLengthString(_FY, 2))
                .Append(GetFixedLengthString(_EditType, 2))
                .Append(GetFixedLengthString(_NoOfFiledsUpdated, 2))
                ' With no rule entries the table area is sent as 700 blanks; otherwise the
                ' entries' 14-character strings are concatenated in array order and the result is
                ' fitted to 700 characters.
                If _PERTableEntries Is Nothing Then
                    tableString = Space(700)
                Else
                    With tableBuffer
                        Dim perTableEntry As PAYROLL_EDIT_RULES_TABLE_ENTRY
                        For Each perTableEntry In _PERTableEntries
                            .Append(perTableEntry.ToString)
                        Next perTableEntry
                        tableString = GetFixedLengthString(tableBuffer.ToString, 700)
                    End With
                End If
                .Append(tableString)
                .Append(_RFU)
            End With
            Return buffer.ToString
        End Function

    End Structure

    ''' <summary>
    ''' One 89-character error entry from a 13/04 reply: type at offset 0, class at 1-2, text at
    ''' 3-68, and 20 reserved characters after that which are not read.
    ''' </summary>
    Friend Structure PAYROLL_EDIT_VALIDATION_RESULT_ENTRY
        Private _buffer As String
        Private _errorType As String 'S= SOFT ERROR E= EDIT ERROR N= NO MORE ERRORS
        Private _errorClass As String
        Private _errorText As String
        Private _RFU As String
        Friend Shared ReadOnly BUFFERSIZE As Integer = 89 '1+2+66+20
        Public Sub New(buffer As String)
            FromString(buffer)
        End Sub
        Private Sub SetDefaults()
            _RFU = Space(20)
        End Sub
        Public ReadOnly Property ErrorClass() As String
            Get
                Return _errorClass
            End Get
        End Property

        Public ReadOnly Property ErrorText() As String
            Get
                Return _errorText
            End Get
        End Property

        Public ReadOnly Property ErrorType() As String
            Get
                Return _errorType
            End Get
        End Property

        ''' <summary>
        ''' A blank buffer or one shorter than 89 characters returns with every field left Nothing,
        ''' so callers see ErrorType Nothing rather than an error type.
        ''' </summary>
        Friend Sub FromString(buffer As String)
            If String.IsNullOrEmpty(Trim(buffer)) Then
                Return
            ElseIf buffer.Length < BUFFERSIZE Then
                Return
            End If

            SetDefaults()
            _buffer = buffer
            _errorType = buffer.Substring(0, 1)
            _errorClass = buffer.Substring(1, 2)
            ' The 66-character text is kept untrimmed, trailing blanks included.
            _errorText = buffer.Substring(3, 66)

        End Sub
    End Structure

    ''' <summary>
    ''' One rule sent in the 13/04 request: a 4-character field ID followed by a 10-character value,
    ''' 14 characters in all.
    ''' </summary>
    Friend Structure PAYROLL_EDIT_RULES_TABLE_ENTRY
        Private _Buffer As String
        Private _fieldID As String ' 1ST TIME FLAG FIELD-ID = 1102, WS-VALID-FLAG NON-BLANK
        Private _fieldValue As String ' E= SKIP 1ST TIME EDITS N= RUN 1ST TIME EDITS R= RUN 1ST TIME EDITS
        Friend Shared ReadOnly BUFFERSIZE As Integer = 14 '4+10
        Public Sub New(fieldID As String, fieldValue As String)
            ' Both parts are fitted to their widths here, so ToString simply concatenates them;
            ' _Buffer holds the same 14 characters.
            _fieldID = GetFixedLengthString(fieldID, 4)
            _fieldValue = GetFixedLengthString(fieldValue, 10)
            _Buffer = _fieldID & _fieldValue
        End Sub


        Public Overrides Function ToString() As String
            Dim theBuffer As New System.Text.StringBuilder(BUFFERSIZE)
            With theBuffer
                .Append(_fieldID)
                .Append(_fieldValue)
            End With
            Return theBuffer.ToString
        End Function
    End Structure
#End Region

#Region "Tax CC MS Table Utilities"
    ''' <summary>
    ''' Sends command 11/11 with no parameter string and waits like the other lookups; the result is
    ''' a default table, with no defaults parsed and no entries, on timeout, on an empty reply or on
    ''' any status other than 03.
    ''' </summary>
    Friend Shared Function GetTaxCCMaritalStatusTable(ByRef SearchSocket As TELTANORSocketProxy, ByRef opErrInfo As String) As TAX_CC_MS_TABLE
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = Nothing

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = False
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetTaxCCMaritalStatusTable
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "11", "11", "00", "N", theParms)
        _IsSearching = True
        _GetTaxCCMaritalStatusTableResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetTaxCCMaritalStatusTable
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _GetTaxCCMaritalStatusTableResult
    End Function

    ''' <summary>
    ''' Handles the 11/11 reply: the first cached record holds the defaults, the others the table
    ''' entries (11 characters each).
    ''' </summary>
    Private Shared Sub ProcessGetTaxCCMaritalStatusTable(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd <> "11" OrElse MH.strOption <> "11" Then Exit Sub
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetTaxCCMaritalStatusTable
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Dim RecArray() As String = _SCB.Records
        If MH.strStatus = "03" AndAlso RecArray(LBound(RecArray)) IsNot Nothing Then
            _GetTaxCCMaritalStatusTableResult.TaxCCDefaults = New TAX_CC_DEFAULTS(RecArray(0))
            Dim entries As New List(Of TAX_CC_MS_TABLE_ENTRY)
            For i As Integer = 1 To RecArray.Length - 1
                ' Each record is split on its own, so an entry cannot span two records; a record
                ' for which SplitRecords returns Nothing is skipped.
                Dim theRecords() As String = SplitRecords(New String() {RecArray(i)}, TAX_CC_MS_TABLE_ENTRY.BUFFERSIZE)
                If theRecords Is Nothing Then Continue For
                For Each theRecord As String In theRecords
                    entries.Add(New TAX_CC_MS_TABLE_ENTRY(theRecord))
                Next
            Next
            ' Entries from all records are kept in reply order, which is the order
            ' GetMaritalStatusCodes and GetTaxCCCodes append codes in.
            _GetTaxCCMaritalStatusTableResult.TaxCCMSTable = entries.ToArray
        End If
        _IsSearching = False
    End Sub

    ''' <summary>
    ''' Layout of the 20-character defaults block: five 2-character default tax codes at offsets 0,
    ''' 2, 4, 6 and 8 (federal, state, county, city, local), 4 federal marital status characters at
    ''' 10 and 4 state ones at 14; the last 2 characters are not read.
    ''' </summary>
    Friend Structure TAX_CC_DEFAULTS
        Private _theBuffer As String
        Private _defaultFederalTaxCCCode As String
        Private _defaultStateTaxCCCode As String
        Private _defaultCountyTaxCCCode As String
        Private _defaultCityTaxCCCode As String
        Private _defaultLocalTaxCCCode As String
        Private _federalMaritalStatusCodes As String
        Private _stateMaritalStatusCodes As String
        Private _RFU As String
        Friend Shared ReadOnly BUFFERSIZE As Integer = 20
        Private Sub SetDefaults()
            _RFU = Space(2)
        End Sub
        Public Sub New(theString As String)
            FromString(theString)
        End Sub
        Friend Sub FromString(theString As String)
            SetDefaults()

            ' _theBuffer keeps the raw string even when it is too short to parse, in which case
            ' every code field stays Nothing.
            _theBuffer = theString
            If String.IsNullOrEmpty(Trim(theString)) Then
                Return
            ElseIf theString.Length < BUFFERSIZE Then
                Return
            End If
            _defaultFederalTaxCCCode = theString.Substring(0, 2)
            _defaultStateTaxCCCode = theString.Substring(2, 2)
            _defaultCountyTaxCCCode = theString.Substring(4, 2)
            _defaultCityTaxCCCode = theString.Substring(6, 2)
            _defaultLocalTaxCCCode = theString.Substring(8, 2)
            _federalMaritalStatusCodes = theString.Substring(10, 4)
            _stateMaritalStatusCodes = theString.Substring(14, 4)
        End Sub

        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property
        Public ReadOnly Property DefaultCityTaxCCCode() As String
            Get
                Return _defaultCityTaxCCCode
            End Get
        End Property

        Public ReadOnly Property DefaultCountyTaxCCCode() As String
            Get
                Return _defaultCountyTaxCCCode
            End Get
        End Property

        Public ReadOnly Property DefaultFederalTaxCCCode() As String
            Get
                Return _defaultFederalTaxCCCode
            End Get
        End Property

        Public ReadOnly Property DefaultLocalTaxCCCode() As String
            Get
                Return _defaultLocalTaxCCCode
            End Get
        End Property

        Public ReadOnly Property DefaultStateTaxCCCode() As String
            Get
                Return _defaultStateTaxCCCode
            End Get
        End Property

        ''' <summary>
        ''' Turns the 4-character field into one-character strings, dropping blanks; e.g. "S M "
        ''' gives {"S","M"}. Returns Nothing when the field is blank or was never parsed, since Trim
        ''' of Nothing is an empty string.
        ''' </summary>
        Friend ReadOnly Property FederalMaritalStatusCodes() As String()
            Get
                If String.IsNullOrEmpty(Trim(_federalMaritalStatusCodes)) Then
                    Return Nothing
                End If
                Dim theCharArray As Char() = _federalMaritalStatusCodes.ToCharArray
                Dim itmCt As Integer = 0
                Dim theTexts() As String = Nothing
                Dim ch As Char
                Dim theStr As String
                For Each ch In theCharArray
                    theStr = CStr(ch)
                    If String.IsNullOrEmpty(Trim(theStr)) Then
                        Continue For
                    End If
                    ReDim Preserve theTexts(itmCt)
                    theTexts(itmCt) = theStr
                    itmCt += 1
                Next ch

                Return theTexts
            End Get
        End Property
        ''' <summary>
        ''' Same splitting as FederalMaritalStatusCodes, applied to the four state characters read
        ''' from offset 14.
        ''' </summary>
        Friend ReadOnly Property StateMaritalStatusCodes() As String()
            Get
                If String.IsNullOrEmpty(Trim(_stateMaritalStatusCodes)) Then
                    Return Nothing
                End If
                Dim theCharArray As Char() = _stateMaritalStatusCodes.ToCharArray
                Dim itmCt As Integer = 0
                Dim theTexts() As String = Nothing
                Dim ch As Char
                Dim theStr As String
                For Each ch In theCharArray
                    theStr = CStr(ch)
                    If String.IsNullOrEmpty(Trim(theStr)) Then
                        Continue For
                    End If
                    ReDim Preserve theTexts(itmCt)
                    theTexts(itmCt) = theStr
                    itmCt += 1
                Next ch

                Return theTexts
            End Get
        End Property

        ''' <summary>
        ''' True only when theCode exactly equals one of the federal characters; matching is
        ''' case-sensitive and untrimmed, so a multi-character or padded code never matches. A miss
        ''' falls through to the function's default value False.
        ''' </summary>
        Friend Function ValidateFederalMaritalStatusCode(theCode As String) As Boolean
            Dim theCodes() As String = FederalMaritalStatusCodes
            If theCodes Is Nothing Then
                Return False
            ElseIf String.IsNullOrEmpty(Trim(theCode)) Then
                Return False
            End If
            Dim itemIdx As Integer = Array.IndexOf(theCodes, theCode)

            If itemIdx >= 0 Then
                Return True
            End If

        End Function
        ''' <summary>
        ''' Same rules as ValidateFederalMaritalStatusCode, checked against the state characters.
        ''' </summary>
        Friend Function ValidateStateMaritalStatusCode(theCode As String) As Boolean
            Dim theCodes() As String = StateMaritalStatusCodes
            If theCodes Is Nothing Then
                Return False
            ElseIf String.IsNullOrEmpty(Trim(theCode)) Then
                Return False
            End If
            Dim itemIdx As Integer = Array.IndexOf(theCodes, theCode)

            If itemIdx >= 0 Then
                Return True
            End If
        End Function
    End Structure

    ''' <summary>
    ''' One 11-character table entry: tax type at 0, two 2-character search codes at 1 and 3, four
    ''' marital status characters at 5, and 2 unread characters at 9.
    ''' </summary>
    Friend Structure TAX_CC_MS_TABLE_ENTRY
        Private _theBuffer As String
        Private _theKey As String
        Private _taxType As String
        Private _taxSearchCode1 As String
        Private _taxSearchCode2 As String
        Private _maritalStatusCodes As String
        Private _RFU As String
        Friend Shared ReadOnly BUFFERSIZE As Integer = 11 '1+2+2+4+2

        Public Sub New(theString As String)
            FromString(theString)
        End Sub

        Private Sub SetDefaults()
            _RFU = Space(2)
        End Sub

        Friend Sub FromString(theString As String)
            SetDefaults()

            ' As in TAX_CC_DEFAULTS, a blank or short string is kept in _theBuffer but leaves
            ' every field Nothing.
            _theBuffer = theString
            If String.IsNullOrEmpty(Trim(theString)) Then
                Return
            ElseIf theString.Length < BUFFERSIZE Then
                Return
            End If
            _taxType = theString.Substring(0, 1)
            _taxSearchCode1 = theString.Substring(1, 2)
            _taxSearchCode2 = theString.Substring(3, 2)
            _maritalStatusCodes = theString.Substring(5, 4)
        End Sub

        ''' <summary>
        ''' Five-character key made of tax type and both search codes, e.g. type 2 with codes 05 and
        ''' 00 gives 20500; the table lookups compare against it and use its first character as the
        ''' lineNumber.
        ''' </summary>
        Public ReadOnly Property SearchKey As String
            Get
                Return _taxType & _taxSearchCode1 & _taxSearchCode2
            End Get
        End Property

        Public ReadOnly Property MaritalStatusCodes() As String
            Get
                Return _maritalStatusCodes
            End Get
        End Property

        Public ReadOnly Property TaxSearchCode1() As String
            Get
                Return _taxSearchCode1
            End Get
        End Property

        Public ReadOnly Property TaxSearchCode2() As String
            Get
                Return _taxSearchCode2
            End Get
        End Property

        Public ReadOnly Property TaxType() As String
            Get
                Return _taxType
            End Get
        End Property

        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Defaults and entries received from 11/11; lookups take a lineNumber from 1 to 5 and match it
    ''' against an entry's tax type character, so lineNumber 3 uses entries whose key starts with 3.
    ''' </summary>
    Friend Structure TAX_CC_MS_TABLE
        Private _taxCCDefaults As TAX_CC_DEFAULTS ' COMES SEPARATELY
        Private _taxCCMSTable() As TAX_CC_MS_TABLE_ENTRY

        ''' <summary>
        ''' Starts from the default federal (lineNumber 1) or state (lineNumber 2) characters, or
        ''' from none for 3 to 5, then appends each non-blank character of every matching entry not
        ''' yet present. Example: lineNumber 2 with state defaults {S,M} and an entry keyed 2xxxx
        ''' carrying "MH  " returns {S,M,H}. Values outside 1 to 5 return Nothing.
        ''' </summary>
        Friend Function GetMaritalStatusCodes(lineNumber As Integer) As String()
            If lineNumber < 1 Then
                Return Nothing
            End If

            Dim i As Integer
            Dim maritalStatusCodes() As String = Nothing
            If lineNumber = 1 Then
                maritalStatusCodes = _taxCCDefaults.FederalMaritalStatusCodes
            ElseIf lineNumber = 2 Then
                maritalStatusCodes = _taxCCDefaults.StateMaritalStatusCodes
            ElseIf lineNumber = 3 Then
                maritalStatusCodes = Nothing
            ElseIf lineNumber = 4 Then
                maritalStatusCodes = Nothing
            ElseIf lineNumber = 5 Then
                maritalStatusCodes = Nothing
            Else
                Return Nothing
            End If

            If _taxCCMSTable Is Nothing Then
                Return maritalStatusCodes
            ElseIf _taxCCMSTable.Length = 0 Then
                Return maritalStatusCodes
            End If

            i = 0
            ' i is the next free slot; it starts after the defaults so entry characters are
            ' appended behind them.
            If maritalStatusCodes IsNot Nothing Then
                i = maritalStatusCodes.Length
            End If
            Dim taxCCMSTableEntry As TAX_CC_MS_TABLE_ENTRY
            For Each taxCCMSTableEntry In _taxCCMSTable
                If taxCCMSTableEntry.SearchKey.Substring(0, 1) = CStr(lineNumber) Then
                    If taxCCMSTableEntry.MaritalStatusCodes Is Nothing Then
                        Continue For
                    ElseIf String.IsNullOrEmpty(Trim(taxCCMSTableEntry.MaritalStatusCodes)) Then
                        Continue For
                    End If
                    ' The entry's non-blank characters become one-character strings before the
                    ' duplicate check.
                    Dim theCharArray As Char() = taxCCMSTableEntry.MaritalStatusCodes.ToCharArray
                    Dim itmCt As Integer = 0
                    Dim theTexts() As String = Nothing
                    Dim ch As Char
                    Dim theStr As String
                    For Each ch In theCharArray
                        theStr = CStr(ch)
                        If String.IsNullOrEmpty(Trim(theStr)) Then
                            Continue For
                        End If
                        ReDim Preserve theTexts(itmCt)
                        theTexts(itmCt) = theStr
                        itmCt += 1
                    Next ch

                    Dim item2 As String
                    Dim itemIdx As Integer
                    ' The duplicate check runs against everything collected so far, including
                    ' characters added by earlier entries, so each character appears once.
                    For Each item2 In theTexts
                        If maritalStatusCodes Is Nothing Then
                            itemIdx = -1
                        Else
                            itemIdx = Array.IndexOf(maritalStatusCodes, item2)
                        End If
                        If itemIdx < 0 Then
                            ReDim Preserve maritalStatusCodes(i)
                            maritalStatusCodes(i) = item2
                            i += 1
                        End If
                    Next item2
                End If
            Next taxCCMSTableEntry

            Return maritalStatusCodes
        End Function
        ''' <summary>
        ''' Slot 0 holds the default code for the lineNumber (1 federal, 2 state, 3 city, 4 county,
        ''' 5 local), which is Nothing if the defaults block was not parsed. Each matching entry
        ''' then adds its first search code when not already present, and for lineNumber 3 to 5 also
        ''' its second search code right after it.
        ''' </summary>
        Friend Function GetTaxCCCodes(lineNumber As Integer) As String()
            If lineNumber < 1 Then
                Return Nothing
            End If

            Dim taxCCCodes() As String = Nothing
            ReDim taxCCCodes(0)
            If lineNumber = 1 Then
                taxCCCodes(0) = _taxCCDefaults.DefaultFederalTaxCCCode
            ElseIf lineNumber = 2 Then
                taxCCCodes(0) = _taxCCDefaults.DefaultStateTaxCCCode
            ElseIf lineNumber = 3 Then
                taxCCCodes(0) = _taxCCDefaults.DefaultCityTaxCCCode
            ElseIf lineNumber = 4 Then
                taxCCCodes(0) = _taxCCDefaults.DefaultCountyTaxCCCode
            ElseIf lineNumber = 5 Then
                taxCCCodes(0) = _taxCCDefaults.DefaultLocalTaxCCCode
            Else
                Return Nothing
            End If

            If _taxCCMSTable Is Nothing Then
                Return taxCCCodes
            ElseIf _taxCCMSTable.Length = 0 Then
                Return taxCCCodes
            End If

            Dim itmCt As Integer = taxCCCodes.Length

            Dim taxCCMSTableEntry As TAX_CC_MS_TABLE_ENTRY
            For Each taxCCMSTableEntry In _taxCCMSTable
                If taxCCMSTableEntry.SearchKey.Substring(0, 1) = CStr(lineNumber) Then
                    If String.IsNullOrEmpty(Trim(taxCCMSTableEntry.TaxSearchCode1)) Then
                        Continue For
                    ElseIf taxCCCodes Is Nothing OrElse Array.IndexOf(taxCCCodes, taxCCMSTableEntry.TaxSearchCode1) < 0 Then
                        ReDim Preserve taxCCCodes(itmCt)
                        taxCCCodes(itmCt) = taxCCMSTableEntry.TaxSearchCode1
                        itmCt += 1
                        If lineNumber > 2 Then
                            ReDim Preserve taxCCCodes(itmCt)
                            taxCCCodes(itmCt) = taxCCMSTableEntry.TaxSearchCode2
                            itmCt += 1
                        End If
                    End If
                End If
            Next taxCCMSTableEntry
            Return taxCCCodes
        End Function
        ''' <summary>
        ''' First checks the defaults (federal for lineNumber 1, state for 2) and returns True on a
        ''' hit; otherwise looks for the table entry keyed by lineNumber and tax code and checks its
        ''' marital characters. Other lineNumber values skip the defaults and match no entry that
        ''' has marital codes, so they return False.
        ''' </summary>
        Friend Function ValidateFederalOrStateTaxCCMaritalStatus(lineNumber As Integer, fedOrStateTaxCC As String, theMaritalCode As String) As Boolean
            Dim tableEntryFound As Boolean = False
            If lineNumber = 1 Then
                tableEntryFound = _taxCCDefaults.ValidateFederalMaritalStatusCode(theMaritalCode)
                If tableEntryFound Then
                    Return True
                End If

            ElseIf lineNumber = 2 Then
                tableEntryFound = _taxCCDefaults.ValidateStateMaritalStatusCode(theMaritalCode)
                If tableEntryFound Then
                    Return True
                End If
            End If
            If _taxCCMSTable Is Nothing Then
                Return tableEntryFound
            ElseIf _taxCCMSTable.Length = 0 Then
                Return tableEntryFound
            End If

            Dim SearchValue As String = Nothing
            If lineNumber = 1 Then
                ' lineNumber 1 repeats the code in both search positions, e.g. 05 gives key 10505;
                ' lineNumber 2 pairs the state code with 00, e.g. 20500.
                SearchValue = lineNumber & fedOrStateTaxCC & fedOrStateTaxCC
            ElseIf lineNumber = 2 Then
                SearchValue = lineNumber & fedOrStateTaxCC & "00"
            End If

            Dim taxMSTableEntry As TAX_CC_MS_TABLE_ENTRY
            For Each taxMSTableEntry In _taxCCMSTable
                If taxMSTableEntry.SearchKey = SearchValue Then
                    If taxMSTableEntry.MaritalStatusCodes Is Nothing Then
                        Continue For
                    ElseIf String.IsNullOrEmpty(Trim(taxMSTableEntry.MaritalStatusCodes)) Then
                        Continue For
                    End If
                    Dim theCharArray As Char() = taxMSTableEntry.MaritalStatusCodes.ToCharArray
                    Dim itmCt As Integer = 0
                    Dim theTexts() As String = Nothing
                    Dim ch As Char
                    Dim theStr As String
                    For Each ch In theCharArray
                        theStr = CStr(ch)
                        If String.IsNullOrEmpty(Trim(theStr)) Then
                            Continue For
                        End If
                        ReDim Preserve theTexts(itmCt)
                        theTexts(itmCt) = theStr
                        itmCt += 1
                    Next ch

                    ' theTexts has at least one element here because the blank-code checks above
                    ' passed; IndexOf is exact and case-sensitive.
                    Dim itemIdx As Integer = Array.IndexOf(theTexts, theMaritalCode)
                    If itemIdx >= 0 Then
                        Return True
                    End If
                End If
            Next taxMSTableEntry

            Return tableEntryFound
        End Function
        ''' <summary>
        ''' The setters let ProcessGetTaxCCMaritalStatusTable fill the shared result in place.
        ''' </summary>
        Public Property TaxCCDefaults() As TAX_CC_DEFAULTS
            Get
                Return _taxCCDefaults
            End Get
            Set(value As TAX_CC_DEFAULTS)
                _taxCCDefaults = value
            End Set
        End Property

        Public Property TaxCCMSTable() As TAX_CC_MS_TABLE_ENTRY()
            Get
                Return _taxCCMSTable
            End Get
            Set(value As TAX_CC_MS_TABLE_ENTRY())
                _taxCCMSTable = value
            End Set
        End Property
        ''' <summary>
        ''' Has no defaults to fall back on: only an entry keyed lineNumber + state code + county,
        ''' city or local code, e.g. 3, 05 and 12 giving 30512, can accept the marital code. Returns
        ''' False when the table is empty or no entry matches.
        ''' </summary>
        Friend Function ValidateCountyCityLocalTaxCCMaritalStatus(lineNumber As Integer, stateTaxCC As String, countyCityOrLocalTaxCC As String, theMaritalCode As String) As Boolean
            Dim tableEntryFound As Boolean = False
            If _taxCCMSTable Is Nothing Then
                Return tableEntryFound
            ElseIf _taxCCMSTable.Length = 0 Then
                Return tableEntryFound
            End If

            Dim SearchValue As String = Nothing
            SearchValue = lineNumber & stateTaxCC & countyCityOrLocalTaxCC

            Dim taxMSTableEntry As TAX_CC_MS_TABLE_ENTRY
            For Each taxMSTableEntry In _taxCCMSTable
                If taxMSTableEntry.SearchKey = SearchValue Then
                    If taxMSTableEntry.MaritalStatusCodes Is Nothing Then
                        Continue For
                    ElseIf String.IsNullOrEmpty(Trim(taxMSTableEntry.MaritalStatusCodes)) Then
                        Continue For
                    End If
                    Dim theCharArray As Char() = taxMSTableEntry.MaritalStatusCodes.ToCharArray
                    Dim itmCt As Integer = 0
                    Dim theTexts() As String = Nothing
                    Dim ch As Char
                    Dim theStr As String
                    For Each ch In theCharArray
                        theStr = CStr(ch)
                        If String.IsNullOrEmpty(Trim(theStr)) Then
                            Continue For
                        End If
                        ReDim Preserve theTexts(itmCt)
                        theTexts(itmCt) = theStr
                        itmCt += 1
                    Next ch

                    Dim itemIdx As Integer = Array.IndexOf(theTexts, theMaritalCode)
                    If itemIdx >= 0 Then
                        Return True
                    End If
                End If
            Next taxMSTableEntry

            Return tableEntryFound
        End Function

    End Structure
#End Region

#Region "DPO Validation"
    ''' <summary>
    ''' With no pay schedule selected the DPO must be blank; otherwise it must be one of the codes
    ''' from GetValidDPOCodes. On failure opErrStr gets a message and False is returned; on success
    ''' opErrStr is left unchanged.
    ''' </summary>
    Friend Shared Function ValidateDPO(theDI As String, theFY As String, selectedPaySchedule As String, theDPO As String, ByRef opErrStr As String) As Boolean
        If String.IsNullOrEmpty(Trim(selectedPaySchedule)) Then
            If String.IsNullOrEmpty(Trim(theDPO)) Then
                Return True
            End If
            opErrStr = "DPO must be blank since no pay schedule is selected"
            Return False
        End If

        ' This call sends a 12/13 query and waits for it; validCodes is Nothing when the schedule
        ' lookup returns nothing, and then only a blank DPO passes.
        Dim validCodes() As String = GetValidDPOCodes(theDI, theFY, selectedPaySchedule)
        If validCodes Is Nothing Then
            If String.IsNullOrEmpty(Trim(theDPO)) Then
                Return True
            End If
            opErrStr = "DPO must be blank since no pay schedule is selected"
            Return False
        End If

        ' Matching is exact and case-sensitive: a single blank matches the blank entry of the
        ' non-R list, while an empty string does not.
        Dim codeIdx As Integer = Array.IndexOf(validCodes, theDPO)
        If codeIdx >= 0 Then
            Return True
        End If

        ' Appending a separator and then removing the last two characters leaves the same text as
        ' a plain Join; e.g. the R list gives "D, RP, RR, RS, RA".
        Dim codeList As String = Join(validCodes, ", ") & ", "
        codeList = codeList.Substring(0, codeList.Length - 2)
        opErrStr = "The valid DPOP codes are " & codeList
        Return False
    End Function

    ''' <summary>
    ''' Returns the D/R list when any linked schedule for the selection has a defer code R (trimmed,
    ''' either case), the N/X list plus a blank otherwise, and Nothing when no schedule is selected
    ''' or none comes back.
    ''' </summary>
    Friend Shared Function GetValidDPOCodes(theDI As String, theFY As String, selectedPaySchedule As String) As String()
        Dim linkedSchedules() As PAY_SCHEDULE_RECORD
        Dim scheduleRequest As PAY_SCHEDULE_REQUEST_BUFFER
        Dim hasRDefer As Boolean
        Dim rDeferCodes() As String = {"D", "RP", "RR", "RS", "RA"}
        Dim otherCodes() As String = {"N", "XP", "XR", "XS", "XA", Space(1)}
        Dim validCodes() As String = Nothing
        Dim schedule As PAY_SCHEDULE_RECORD
        Dim deferCode As String
        Dim trimmedCode As String

        If String.IsNullOrEmpty(Trim(selectedPaySchedule)) Then
            Return validCodes
        End If

        ' sendAll is True with the selected code as the filter; the query runs on the shared
        ' _MySocketProxy rather than on a socket passed in.
        scheduleRequest = New PAY_SCHEDULE_REQUEST_BUFFER(theDI, theFY, True, selectedPaySchedule)
        linkedSchedules = GetLinkedPaySchedules(_MySocketProxy, scheduleRequest, Nothing)
        If linkedSchedules Is Nothing Then
            Return validCodes
        ElseIf linkedSchedules.Length = 0 Then
            Return validCodes
        End If

        hasRDefer = False
        ' Both loops stop at the first R, since one is enough to choose the R list.
        For Each schedule In linkedSchedules
            If schedule.PayScheduleRec.MpsPayDefer Is Nothing Then
                Continue For
            End If
            For Each deferCode In schedule.PayScheduleRec.MpsPayDefer
                trimmedCode = Trim(deferCode)
                If String.IsNullOrEmpty(trimmedCode) Then
                    Continue For
                End If
                If trimmedCode.ToUpper = "R" Then
                    hasRDefer = True
                    Exit For
                End If
            Next deferCode
            If hasRDefer Then
                Exit For
            End If
        Next schedule

        If hasRDefer Then
            validCodes = rDeferCodes
        Else
            validCodes = otherCodes
        End If
        Return validCodes
    End Function
#End Region

#Region "SMF Record Utilities"
    ''' <summary>
    ''' Sends command 11/10 and waits; here _IsSearching is raised before the handlers are attached.
    ''' On timeout or an unhandled status the result is a default record with WasFound and
    ''' AllowUpdate both False.
    ''' </summary>
    Friend Shared Function GetSMFRecord(ByRef SearchSocket As TELTANORSocketProxy, parms As SMF_REQUEST_BUFFER, ByRef opErrInfo As String) As SMF_RECORD
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            _IsSearching = True
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetSMFRecord
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "11", "10", "00", "N", theParms)
        _GetSMFRecordResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSMFRecord
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _GetSMFRecordResult
    End Function

    Private Shared Sub ProcessGetSMFRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing
        Dim smfRec As SMF_RECORD
        Dim firstRec As String
        Dim errArray() As String
        Dim errIdx As Integer
        Dim errUBound As Integer
        Dim errInfos() As SMF_ERR_INFO
        Dim errString As String
        Dim errType As String

        ' Any 11/10 reply ends the wait at the end of this Select, whatever its status; only 03
        ' and 04 assign a result.
        Select Case MH.strCmd
            Case "11"
                Select Case MH.strOption
                    Case "10"
                        Select Case MH.strStatus
                            Case "03"
                                Try
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSMFRecord
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                Catch ex As Exception

                                End Try
                                RecArray = _SCB.Records
                                smfRec = Nothing
                                ' No record at all, or a single record holding exactly 00, both
                                ' give a blank not-found record that allows updates; a full
                                ' 62-character record whose code is 00 is instead parsed as found
                                ' with Is00SMF True.
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    _GetSMFRecordResult = SMF_RECORD.FromString(Space(62))
                                    _GetSMFRecordResult.WasFound = False
                                    _GetSMFRecordResult.AllowUpdate = True
                                Else
                                    firstRec = ""
                                    Try
                                        If RecArray.Length = 1 Then
                                            firstRec = RecArray(0).ToString
                                        End If
                                    Catch ex As Exception

                                    End Try
                                    If firstRec = "00" Then
                                        _GetSMFRecordResult = SMF_RECORD.FromString(Space(62))
                                        _GetSMFRecordResult.WasFound = False
                                        _GetSMFRecordResult.AllowUpdate = True
                                    Else
                                        Try
                                            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSMFRecord
                                            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                        Catch ex As Exception

                                        End Try
                                        ' A first record shorter than 62 characters makes
                                        ' FromString return a default record, which is still
                                        ' marked found here.
                                        smfRec = SMF_RECORD.FromString(RecArray(0))
                                        smfRec.WasFound = True
                                        smfRec.AllowUpdate = True
                                        ' A second record carries 81-character error entries; any
                                        ' entry of type H turns AllowUpdate off, e.g. entries
                                        ' typed S and H leave it False.
                                        If RecArray.Length > 1 Then
                                            errArray = SplitStringIntoFixedSizeStringArray(RecArray(1), SMF_ERR_INFO.BUFFERSIZE)
                                            If errArray IsNot Nothing Then
                                                errUBound = errArray.Length - 1
                                                ReDim errInfos(errUBound)
                                                errIdx = 0
                                                For Each errString In errArray
                                                    ' A blank piece or one shorter than 81 characters
                                                    ' becomes a default entry with ErrorType Nothing,
                                                    ' which does not affect AllowUpdate.
                                                    errInfos(errIdx) = SMF_ERR_INFO.FromString(errString)
                                                    If errInfos(errIdx).ErrorType = "H" Then
                                                        smfRec.AllowUpdate = False
                                                    End If
                                                    errIdx += 1
                                                Next errString
                                                smfRec.OtherErrors = errInfos
                                            End If
                                        End If
                                        _GetSMFRecordResult = smfRec
                                    End If
                                End If
                            ' A 04 status yields a new record marked not found with updates
                            ' allowed, the same outcome as an empty reply.
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSMFRecord
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                errType = Nothing
                                Try
                                    errType = strInfo.Substring(0, 1)
                                Catch ex As Exception
                                    errType = "H"
                                End Try
                                _GetSMFRecordResult = New SMF_RECORD With {.AllowUpdate = True, .WasFound = False}
                                _IsSearching = False
                        End Select
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Serialized as a 12-character key, 2-character retirement system and pending status codes
    ''' through the zero-fill overload of GetFixedLengthString, a one-character new-W4 flag and 20
    ''' blanks: 37 characters.
    ''' </summary>
    Friend Structure SMF_REQUEST_BUFFER
        Private _theBuffer As String
        Private _theDISSNKey As String ' 12 DI0SSN AS KEY
        Private _theRetSystemCode As String ' 2 RETIREMENT SYSTEM CODE  MPE: Y-UNITS deleted
        Private _thePendRetStatusCode As String ' 2 PENDING RETIREMENT STATUS
        Private _NewW4Record As Boolean ' 1 Y = IF NEW W4RECORD, N/BLANK = UPDATE
        Private _RFU As String ' 20 RESERVED FOR FUTURE USE
        Private Shared ReadOnly BUFFERSIZE As Integer = 37
        Public Sub New(theDI0SSN As String, theRetSysCode As String, thePendRetStatusCode As String, IsNewW4 As Boolean)
            _theDISSNKey = theDI0SSN
            _theRetSystemCode = theRetSysCode
            _thePendRetStatusCode = thePendRetStatusCode
            _NewW4Record = IsNewW4
        End Sub

        Public Overrides Function ToString() As String
            Dim theBuffer As New System.Text.StringBuilder(BUFFERSIZE)
            Dim booleanAsString As String
            With theBuffer
                .Append(GetFixedLengthString(_theDISSNKey, 12))
                .Append(GetFixedLengthString(_theRetSystemCode, 2, "0"c, False))
                .Append(GetFixedLengthString(_thePendRetStatusCode, 2, "0"c, False))
                booleanAsString = BooleanToHPYesNo(_NewW4Record)
                ' A False flag is sent as a blank instead of N.
                If booleanAsString = "N" Then
                    booleanAsString = Space(1)
                End If
                .Append(booleanAsString) ' Y/N - This is indicator sent for the New W4 Record.
                .Append(Space(20))
            End With
            Return theBuffer.ToString
        End Function
    End Structure

    ''' <summary>
    ''' One error piece from the second SMF record: the first character is the type and everything
    ''' after it the description, so a piece longer than 81 characters keeps its extra text.
    ''' </summary>
    Friend Structure SMF_ERR_INFO
        Public Buffer As String 'Buffer + ErrorType +  ErrorDescription
        Public ErrorType As String 'H=HRE,S = SYS ERROR, C = CONFIDENTIALITY ERROR
        Public ErrorDescription As String 'HRE ERROR If ErrorType=H Else this is system error
        Public Shared ReadOnly BUFFERSIZE As Integer = 81
        Public Shared Function FromString(theString As String) As SMF_ERR_INFO
            If String.IsNullOrEmpty(Trim(theString)) Then
                Return Nothing
            ElseIf theString.Length < BUFFERSIZE Then
                Return Nothing
            End If
            Dim theErr As SMF_ERR_INFO
            theErr = Nothing
            Try
                theErr.Buffer = theString
                theErr.ErrorType = theString.Substring(0, 1)
                theErr.ErrorDescription = theString.Substring(1)
            Catch ex As Exception

            End Try
            Return theErr
        End Function
    End Structure

    ''' <summary>
    ''' Layout of the first 62 characters: status code 0-1, description 2-31, date 32-41, 20
    ''' reserved; WasFound, AllowUpdate and OtherErrors are set by ProcessGetSMFRecord, not parsed.
    ''' </summary>
    Friend Structure SMF_RECORD
        Public Buffer As String 'SMFSTatusCode + SMFStatusDescription + SMFStatusDate + Filler
        Public SMFSTatusCode As String ' OUTPUT ONLY BLANK = NO SMF ID FOUND IN SMFQ DB 00 = VALID SMF ATTACHED TO EMPLOYEE/ID
        Public SMFStatusDescription As String ' OUTPUT ONLY BLANK = NO SMF ID FOUND IN SMFQ DB 00 = VALID SMF ATTACHED TO EMPLOYEE/ID
        Public SMFStatusDate As String ' OUTPUT ONLY, MM/DD/YYYY UPDATED SMF STATUS EFFECTIVE DATE
        Private _RFU As String '20 BYTE FILLER.
        Public Is00SMF As Boolean
        Public WasFound As Boolean
        Public AllowUpdate As Boolean
        Public OtherErrors() As SMF_ERR_INFO 'Information about other errors. If the length is defined then this is error 1- 4
        Private Shared ReadOnly BUFFERSIZE As Integer = 62
        Public Shared Function FromString(theString As String) As SMF_RECORD
            ' The string is not trimmed first, so Space(62) passes and parses to blank fields,
            ' which is how ProcessGetSMFRecord's not-found record gets blank rather than Nothing
            ' fields.
            If String.IsNullOrEmpty(theString) Then
                Return Nothing
            ElseIf theString.Length < BUFFERSIZE Then
                Return Nothing
            End If
            Dim theRec As SMF_RECORD
            theRec = Nothing
            Try
                theRec.SMFSTatusCode = theString.Substring(0, 2)
                theRec.SMFStatusDescription = theString.Substring(2, 30)
                theRec.SMFStatusDate = theString.Substring(32, 10)
                theRec._RFU = Space(20)
                If theRec.SMFSTatusCode = "00" Then
                    theRec.Is00SMF = True
                End If
            Catch ex As Exception

            End Try
            Return theRec
        End Function
    End Structure

#End Region

#Region "Schedule, Pay Code, Organization Code"
    ''' <summary>
    ''' Sends command 12/13 and waits; the result stays Nothing unless a 03 reply with at least one
    ''' cached record arrives.
    ''' </summary>
    Friend Shared Function GetLinkedPaySchedules(ByRef SearchSocket As TELTANORSocketProxy, parms As PAY_SCHEDULE_REQUEST_BUFFER, ByRef opErrInfo As String) As PAY_SCHEDULE_RECORD()
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "12", "13", "00", "N", theParms)
        _IsSearching = True
        _GetLinkedPaySchedulesResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _GetLinkedPaySchedulesResult
    End Function

    Private Shared Sub ProcessGetLinkedPaySchedules(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing
        Dim theRecords() As String
        Dim recIdx As Integer
        Dim theRecord As String

        Select Case MH.strCmd
            Case "12"
                Select Case MH.strOption
                    Case "13"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                RecArray = _SCB.Records
                                ' An empty cache leaves the result Nothing and goes straight to
                                ' ending the wait.
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    GoTo Cleanup
                                End If
                                ' Record width follows __MPE: 578 characters when it is set and
                                ' 905 otherwise, the same switch PAY_SCHEDULE_RECORD.FromString
                                ' uses for its offsets.
                                If __MPE Then
                                    theRecords = SplitRecords(RecArray, PAY_SCHEDULE_RECORD.BUFFERSIZEMPE)
                                Else
                                    theRecords = SplitRecords(RecArray, PAY_SCHEDULE_RECORD.BUFFERSIZEQDBI)
                                End If
                                ' The array gets one slot per piece SplitRecords returns; a blank
                                ' or short piece parses to a default record instead of being
                                ' dropped.
                                ReDim _GetLinkedPaySchedulesResult(UBound(theRecords))
                                recIdx = 0
                                ' An exception while parsing ends the loop without reporting,
                                ' leaving the remaining slots as default records.
                                Try
                                    For Each theRecord In theRecords
                                        _GetLinkedPaySchedulesResult(recIdx) = PAY_SCHEDULE_RECORD.FromString(theRecord)
                                        recIdx += 1
                                    Next theRecord
                                Catch ex As Exception

                                End Try
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                        End Select
Cleanup:
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same request and wait pattern as GetLinkedPaySchedules with command 12/14; reply pieces are
    ''' STAT_DED_PROFILE_RECORD.SIZE characters each.
    ''' </summary>
    Friend Shared Function GetLinkedStatDedProfiles(ByRef SearchSocket As TELTANORSocketProxy, parms As STAT_DED_PROFILE_REQUEST_BUFFER, ByRef opErrInfo As String) As STAT_DED_PROFILE_RECORD()
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetLinkedStatDedProfiles
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "12", "14", "00", "N", theParms)
        _IsSearching = True
        _GetLinkedStatDedProfilesResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedStatDedProfiles
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _GetLinkedStatDedProfilesResult
    End Function

    Private Shared Sub ProcessGetLinkedStatDedProfiles(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing
        Dim theRecords() As String
        Dim recIdx As Integer
        Dim theRecord As String

        Select Case MH.strCmd
            Case "12"
                Select Case MH.strOption
                    Case "14"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedStatDedProfiles
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                RecArray = _SCB.Records
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    GoTo Cleanup
                                End If
                                theRecords = SplitRecords(RecArray, STAT_DED_PROFILE_RECORD.SIZE)
                                ReDim _GetLinkedStatDedProfilesResult(UBound(theRecords))
                                recIdx = 0
                                For Each theRecord In theRecords
                                    _GetLinkedStatDedProfilesResult(recIdx) = STAT_DED_PROFILE_RECORD.FromString(theRecord)
                                    recIdx += 1
                                Next theRecord
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedStatDedProfiles
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                        End Select
Cleanup:
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Command 12/12 form of the same pattern for deduction schedules; reply pieces are 442
    ''' characters each.
    ''' </summary>
    Friend Shared Function GetLinkedDeductionSchedules(ByRef SearchSocket As TELTANORSocketProxy, parms As DEDUCTION_SCHEDULES_REQUEST_BUFFER, ByRef opErrInfo As String) As DEDUCTION_SCHEDULES_RECORD()
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetLinkedDeductionSchedules
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "12", "12", "00", "N", theParms)
        _IsSearching = True
        _GetLinkedDeductionSchedulesResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedDeductionSchedules
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _GetLinkedDeductionSchedulesResult
    End Function

    Private Shared Sub ProcessGetLinkedDeductionSchedules(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing
        Dim theRecords() As String
        Dim recIdx As Integer
        Dim theRecord As String

        Select Case MH.strCmd
            Case "12"
                Select Case MH.strOption
                    Case "12"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedDeductionSchedules
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                RecArray = _SCB.Records
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    GoTo Cleanup
                                End If
                                theRecords = SplitRecords(RecArray, DEDUCTION_SCHEDULES_RECORD.BUFFERSIZE)
                                ReDim _GetLinkedDeductionSchedulesResult(UBound(theRecords))
                                recIdx = 0
                                For Each theRecord In theRecords
                                    _GetLinkedDeductionSchedulesResult(recIdx) = DEDUCTION_SCHEDULES_RECORD.FromString(theRecord)
                                    recIdx += 1
                                Next theRecord
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedDeductionSchedules
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                        End Select
Cleanup:
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Serialized as a 2-character district, zero-filled 2-character theFY, the sendAll flag from
    ''' BooleanToHPYesNo, a 6-character schedule code and 20 blanks; BUFFERSIZE only sets the
    ''' builder's starting capacity.
    ''' </summary>
    Friend Structure PAY_SCHEDULE_REQUEST_BUFFER
        Private _theBuffer As String
        Private _theDINO As String '2 DISTRICT NUMBER COM LOOKUP 21 and 88 LEV. NUMS
        Private _theFY As String '2 YOUR FISCAL YEAR
        Private _SendAll As Boolean '1 Get all pay schedules based on DINO+FY; otherwise use payScheduleCode
        Private _payScheduleCodeFilter As String '6 obtained from W4-PAYROLL-SCHEDULE-CODE
        Private _RFU As String '20 BYTE FILLER.
        Private Shared ReadOnly BUFFERSIZE As Integer = 31
        Public Sub New(theDI As String, theFY As String, sendAll As Boolean, payScheduleCode As String)
            _theDINO = theDI
            _theFY = theFY
            _SendAll = sendAll
            _payScheduleCodeFilter = payScheduleCode
        End Sub

        Public Overrides Function ToString() As String
            Dim theBuffer As New System.Text.StringBuilder(BUFFERSIZE)
            With theBuffer
                .Append(GetFixedLengthString(_theDINO, 2))
                .Append(GetFixedLengthString(_theFY, 2, "0"c, False))
                .Append(BooleanToHPYesNo(_SendAll))
                .Append(GetFixedLengthString(_payScheduleCodeFilter, 6))
                .Append(Space(20))
            End With
            Return theBuffer.ToString
        End Function

    End Structure

    ''' <summary>
    ''' One linked schedule: 6-character code, 30-character name, an embedded M_PAY_SCHEDULE from
    ''' offset 36 whose length comes from GetSize for the proxy's ServerDataType, and a 2-character
    ''' sequence number.
    ''' </summary>
    Friend Structure PAY_SCHEDULE_RECORD
        Private _theBuffer As String
        Public PayScheduleCode As String
        Public PayScheduleName As String
        Public PayScheduleRec As M_PAY_SCHEDULE
        Public PayScheduleSequenceNumber As String ' Only in QDBI
        Private RFU As String
        Public Shared ReadOnly BUFFERSIZEMPE As Integer = 578
        Public Shared ReadOnly BUFFERSIZEQDBI As Integer = 905
        Public Shared Function FromString(theString As String) As PAY_SCHEDULE_RECORD
            Dim scheduleRecord As PAY_SCHEDULE_RECORD
            Dim theStr As String = theString
            If String.IsNullOrEmpty(Trim(theStr)) Then
                Return Nothing
            End If
            ' The minimum length follows __MPE, the same switch the handler uses to split records.
            If __MPE Then
                If theStr.Length < BUFFERSIZEMPE Then
                    Return Nothing
                End If
            Else
                If theStr.Length < BUFFERSIZEQDBI Then
                    Return Nothing
                End If
            End If

            scheduleRecord = Nothing
            scheduleRecord.PayScheduleCode = theStr.Substring(0, 6)
            scheduleRecord.PayScheduleName = theStr.Substring(6, 30)
            Dim mPaySchedule As New M_PAY_SCHEDULE
            With mPaySchedule
                scheduleRecord.PayScheduleRec = .FromString(theStr.Substring(36, M_PAY_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)), _MySocketProxy.ServerDataType)
            End With
            ' The sequence number sits 20 characters before the end of each record width: 558 =
            ' 578 - 20 and 885 = 905 - 20.
            If __MPE Then
                scheduleRecord.PayScheduleSequenceNumber = theStr.Substring(558, 2)
            Else
                scheduleRecord.PayScheduleSequenceNumber = theStr.Substring(885, 2)
            End If
            scheduleRecord.RFU = Space(18)
            Return scheduleRecord
        End Function

    End Structure

    ''' <summary>
    ''' Same 31-character layout as PAY_SCHEDULE_REQUEST_BUFFER, with a profile code in the
    ''' 6-character filter slot.
    ''' </summary>
    Friend Structure STAT_DED_PROFILE_REQUEST_BUFFER
        Private _theBuffer As String
        Private _theDINO As String '2 DISTRICT NUMBER COM LOOKUP 21 and 88 LEV. NUMS
        Private _theFY As String '2 YOUR FISCAL YEAR
        Private _SendAll As Boolean '1 Get all pay schedules based on DINO+FY; otherwise use payScheduleCode
        Private _profileCodeFilter As String '6 obtained from W4-PAYROLL-SCHEDULE-CODE
        Private _RFU As String '20 BYTE FILLER.
        Private Shared ReadOnly BUFFERSIZE As Integer = 31
        Public Sub New(theDI As String, theFY As String, sendAll As Boolean, profileCode As String)
            _theDINO = theDI
            _theFY = theFY
            _SendAll = sendAll
            _profileCodeFilter = profileCode
        End Sub

        Public Overrides Function ToString() As String
            Dim theBuffer As New System.Text.StringBuilder(BUFFERSIZE)
            With theBuffer
                .Append(GetFixedLengthString(_theDINO, 2))
                .Append(GetFixedLengthString(_theFY, 2, "0"c, False))
                .Append(BooleanToHPYesNo(_SendAll))
                .Append(GetFixedLengthString(_profileCodeFilter, 6))
                .Append(Space(20))
            End With
            Return theBuffer.ToString
        End Function

    End Structure

    Friend Structure STAT_DED_PROFILE_RECORD
        Private _theBuffer As String
        Public StatDedProfileCode As String ' 6 W4-STA-DED-PROF-CODE. ONE RECORD PER STA-DED-PROF-CODE (UPC TOK)
        Public StatDedProfileName As String ' 30 W4-STA-DED-PROF-NAME.               STATE DEDUCTION PROFILE NAME ENTERED ON INSTITUTIONS PAYROLL AND DEDUCTION PROFILE MAINTENANCE MENU SUBFLOW (-INST.PY.DED.PF)
        Public StatDedProfileRec As M_STA_DED_PROFLE ' Actule STATE DEDUCTION PROFILE RECORD from M-STA-DED-PROFLE from PPDB
        Public SequenceNumber As String ' Sort Key after sort key from DLL
        Private RFU As String '20 bytes
        ''' <summary>
        ''' Shared fields are computed once, when the type is first used, from
        ''' _MySocketProxy.ServerDataType, so the proxy must be ready by then, and a later change of
        ''' data type does not resize records.
        ''' </summary>
        Public Shared DLLRECSIZE As Integer = M_STA_DED_PROFLE.GetSize(_MySocketProxy.ServerDataType)
        ''' <summary>
        ''' 56 = 6 code + 30 name + 2 sequence + 18 reserved, the characters FromString reads or
        ''' skips around the embedded record.
        ''' </summary>
        Public Shared SIZE As Integer = DLLRECSIZE + 56 'For dll record + 18+8+30
        Public Shared Function FromString(theString As String) As STAT_DED_PROFILE_RECORD
            Dim statDedProfileRecord As STAT_DED_PROFILE_RECORD
            Dim theStr As String = theString
            If String.IsNullOrEmpty(Trim(theStr)) Then
                Return Nothing
            ElseIf theStr.Length < SIZE Then
                Return Nothing
            End If

            statDedProfileRecord = Nothing
            statDedProfileRecord.StatDedProfileCode = theStr.Substring(0, 6)
            statDedProfileRecord.StatDedProfileName = theStr.Substring(6, 30)
            Dim mStatDedProfile As New M_STA_DED_PROFLE()
            With mStatDedProfile
                statDedProfileRecord.StatDedProfileRec = .FromString(theStr.Substring(36, DLLRECSIZE), _MySocketProxy.ServerDataType)
            End With
            ' Offset 210 is 36 + 174, where the sequence lies when the embedded record is 174
            ' characters long.
            statDedProfileRecord.SequenceNumber = theStr.Substring(210, 2)
            statDedProfileRecord.RFU = Space(18)
            Return statDedProfileRecord
        End Function
    End Structure

    ''' <summary>
    ''' Serialized as district, zero-filled theFY, sendAll flag, 2-character deduction schedule
    ''' number and 18 blanks.
    ''' </summary>
    Friend Structure DEDUCTION_SCHEDULES_REQUEST_BUFFER
        Private _theBuffer As String
        Private _theDINO As String '2 DISTRICT NUMBER COM LOOKUP 21 and 88 LEV. NUMS
        Private _theFY As String '2 YOUR FISCAL YEAR
        Private _SendAll As Boolean '1 Get all pay schedules based on DINO+FY; otherwise use payScheduleCode
        Private _CodeFilter As String '2 obtained from W4- DED-SCHED-NO
        Private _RFU As String '18 BYTE FILLER.
        Private Shared ReadOnly BUFFERSIZE As Integer = 27
        Public Sub New(theDI As String, theFY As String, sendAll As Boolean, Code As String)
            _theDINO = theDI
            _theFY = theFY
            _SendAll = sendAll
            _CodeFilter = Code
        End Sub

        Public Overrides Function ToString() As String
            Dim theBuffer As New System.Text.StringBuilder(BUFFERSIZE)
            With theBuffer
                .Append(GetFixedLengthString(_theDINO, 2))
                .Append(GetFixedLengthString(_theFY, 2, "0"c, False))
                .Append(BooleanToHPYesNo(_SendAll))
                .Append(GetFixedLengthString(_CodeFilter, 2))
                .Append(Space(18))
            End With
            Return theBuffer.ToString
        End Function

    End Structure

    ''' <summary>
    ''' One deduction schedule: 2-character number, 30-character name, an embedded M_DED_SCHEDULE
    ''' from offset 32 sized by GetSize for the proxy's data type, and a 2-character sequence
    ''' number.
    ''' </summary>
    Friend Structure DEDUCTION_SCHEDULES_RECORD
        Private _theBuffer As String
        Public DedScheduleNumber As String ' 2 W4-DED-SCHEDULE-NO                DEDUCTION SCHEDULE # ENTERED ON INSTITUTIONS PAYROLL AND DEDUCTION PROFILE MAINTENANCE MENU SUBFLOW (-INST.PY.DED.PF.DED.SCHED)
        Public DedScheduleName As String ' 30 W4-DED-SCHEDULE-NAME              DEDUCTION SCHEDULE NAME ENTERED ON INSTITUTIONS PAYROLL AND DEDUCTION PROFILE MAINTENANCE MENU SUBFLOW (-INST.PY.DED.PF.DED.SCHED)
        Public DedScheduleRec As M_DED_SCHEDULE ' M_DED_SCHEDULE IS FROM PPDB
        Public SequenceNumber As String ' 2 Only in QDBI
        Private RFU As String '20 bytes
        Public Shared ReadOnly BUFFERSIZE As Integer = 442 '2(Num)+30(Name)+390(M_DED_SCHEDULE in MPE)+20(RFU)
        Public Shared Function FromString(theString As String) As DEDUCTION_SCHEDULES_RECORD
            Dim DedScheduleRECORD As DEDUCTION_SCHEDULES_RECORD
            Dim theStr As String = theString
            If String.IsNullOrEmpty(Trim(theStr)) Then
                Return Nothing
            ElseIf theStr.Length < BUFFERSIZE Then
                Return Nothing
            End If

            DedScheduleRECORD = Nothing
            DedScheduleRECORD.DedScheduleNumber = theStr.Substring(0, 2)
            DedScheduleRECORD.DedScheduleName = theStr.Substring(2, 30)
            Dim M_DED_SCHEDULE1 As New M_DED_SCHEDULE()
            With M_DED_SCHEDULE1
                DedScheduleRECORD.DedScheduleRec = .FromString(theStr.Substring(32, M_DED_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)), _MySocketProxy.ServerDataType)
            End With
            ' Offset 422 is 2 + 30 + 390, the end of the embedded schedule when it has the
            ' 390-character size in BUFFERSIZE's breakdown.
            DedScheduleRECORD.SequenceNumber = theStr.Substring(422, 2)
            DedScheduleRECORD.RFU = Space(20)
            Return DedScheduleRECORD
        End Function
    End Structure

#End Region

#Region "Pay Code"
    ''' <summary>
    ''' Command 12/15 takes the district string itself as its parameter, without fitting it to a
    ''' width; the status line is cleared once the wait ends.
    ''' </summary>
    Friend Shared Function GetLinkedPayCodes(ByRef SearchSocket As TELTANORSocketProxy, theDistrict As String, ByRef opErrInfo As String) As PAY_CODE_RECORD()
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = theDistrict

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetLinkedPayCodes
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "12", "15", "00", "N", theParms)
        _IsSearching = True
        _GetLinkedPayCodesResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPayCodes
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        _mainForm.DisplayStatus(Nothing)
        Return _GetLinkedPayCodesResult
    End Function

    Private Shared Sub ProcessGetLinkedPayCodes(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing
        Dim theRecords() As String
        Dim recIdx As Integer
        Dim theRecord As String

        Select Case MH.strCmd
            Case "12"
                Select Case MH.strOption
                    Case "15"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPayCodes
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                RecArray = _SCB.Records
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    GoTo Cleanup
                                End If
                                theRecords = SplitRecords(RecArray, PAY_CODE_RECORD.SIZE)
                                ReDim _GetLinkedPayCodesResult(UBound(theRecords))
                                recIdx = 0
                                For Each theRecord In theRecords
                                    _GetLinkedPayCodesResult(recIdx) = PAY_CODE_RECORD.FromString(theRecord)
                                    recIdx += 1
                                Next theRecord
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPayCodes
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                        End Select
Cleanup:
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' One pay code: 2-character code, 30-character name, 8-character abbreviation, then the
    ''' embedded M_PAY_CODE from offset 40.
    ''' </summary>
    Friend Structure PAY_CODE_RECORD
        Public PayCode As String ' 2 W4-PAY-CODE        \ONE RECORD PER W4-PAY-CODE                         TOK
        Public PayCodeName As String ' 30 W4-PAY-CODE-NAME   / PAY CODE NAME ENTERED ON INSTITUTIONS PAYROLL AND DEDUCTION PROFILE MAINTENANCE MENU SUBFLOW (-INST.PY.DED.PF.PAY.CODE)
        Public PayCodeAbbrev As String ' 8 W4-PAY-CODE-ABBREV  PAY CODE ABBREVIATION ENTERED ON INSTITUTIONS PAYROLL AND DEDUCTION PROFILE MAINTENANCE MENU SUBFLOW (-INST.PY.DED.PF.PAY.CODE)
        Public PayCodeRec As M_PAY_CODE ' Actule Pay Code Record from M-PAY-CODE
        Private RFU As String '20 bytes
        Public Shared DLLRECSIZE As Integer = M_PAY_CODE.GetSize(_MySocketProxy.ServerDataType)
        ''' <summary>
        ''' 60 = 40 characters of code, name and abbreviation plus 20 reserved; like
        ''' STAT_DED_PROFILE_RECORD's, DLLRECSIZE is fixed on first use of the type.
        ''' </summary>
        Public Shared SIZE As Integer = DLLRECSIZE + 60
        Public Shared Function FromString(theString As String) As PAY_CODE_RECORD
            Dim payCodeRecord As PAY_CODE_RECORD
            Dim theStr As String = theString
            If String.IsNullOrEmpty(Trim(theStr)) Then
                Return Nothing
            ElseIf theStr.Length < SIZE Then
                Return Nothing
            End If

            payCodeRecord = Nothing
            payCodeRecord.PayCode = theStr.Substring(0, 2)
            payCodeRecord.PayCodeName = theStr.Substring(2, 30)
            payCodeRecord.PayCodeAbbrev = theStr.Substring(32, 8)
            Dim mPayCode As New M_PAY_CODE
            With mPayCode
                ' The embedded pay code takes DLLRECSIZE characters from offset 40; the 20
                ' reserved characters after it are not read.
                payCodeRecord.PayCodeRec = .FromString(theStr.Substring(40, DLLRECSIZE), _MySocketProxy.ServerDataType)
            End With
            payCodeRecord.RFU = Space(20)
            Return payCodeRecord
        End Function

    End Structure

#End Region

#Region "Def Pay Balance"

    ''' <summary>
    ''' Sends command 04/52 and returns the balance text, or Nothing on timeout, a 04 status or an
    ''' empty reply; GetW4Record treats Nothing as the cue to retry with the previous year.
    ''' </summary>
    Friend Shared Function GetDefPayBalance(ByRef SearchSocket As TELTANORSocketProxy, parms As DEF_PAY_BAL_REQUEST_BUFFER, ByRef opErrInfo As String) As String
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim SearchCmdInfo As ServerCommandInfo = New ServerCommandInfo(SearchTaskInfo, "04", "52", "00", "N", parms.ToString)

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = False
            _mainForm.DisplayStatus("Registering Callback Delegate..")
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetDefPayBalance
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        _IsSearching = True
        _GetDefPayBalanceResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        _mainForm.DisplayStatus("Query sent to server. Waiting for reply..")
        While _IsSearching
            ' This will search until all the records are retrieved
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDefPayBalance
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        _mainForm.DisplayStatus(Nothing)
        Return _GetDefPayBalanceResult
    End Function

    Private Shared Sub ProcessGetDefPayBalance(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing

        Select Case MH.strCmd
            Case "04"
                Select Case MH.strOption
                    Case "52"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDefPayBalance
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                RecArray = _SCB.Records
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    GoTo Cleanup
                                Else
                                    ' The balance is everything after the first 21 characters of
                                    ' the first record, trimmed.
                                    _GetDefPayBalanceResult = Trim(RecArray(0).Substring(21))
                                End If
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDefPayBalance
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                        End Select
Cleanup:
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' True only when the security string has at least three characters and the third is R in
    ''' either case, e.g. XXR; otherwise the function ends without a Return and yields False.
    ''' </summary>
    Friend Shared Function IsDefPayBalAvailable() As Boolean
        If Not (String.IsNullOrEmpty(_USERSEC_PAYCTL)) Then
            If _USERSEC_PAYCTL.Length >= 3 AndAlso _USERSEC_PAYCTL.Substring(2, 1).ToUpper = "R" Then
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' 15 characters: 12-character key, zero-filled 2-character theFY and a 1-character detail
    ''' flag.
    ''' </summary>
    Friend Structure DEF_PAY_BAL_REQUEST_BUFFER
        Private _theDI0SSN As String
        Private _theFY As String
        Private _detailFlag As String
        Private Shared ReadOnly BUFFERSIZE As Integer = 15
        Public Sub New(theDI0SSN As String, theFY As String, detailFlag As String)
            _theDI0SSN = theDI0SSN
            _theFY = theFY
            _detailFlag = detailFlag
        End Sub

        Public Overrides Function ToString() As String
            Dim theBuffer As New System.Text.StringBuilder(BUFFERSIZE)
            With theBuffer
                .Append(GetFixedLengthString(_theDI0SSN, 12))
                .Append(GetFixedLengthString(_theFY, 2, "0"c, False))
                .Append(GetFixedLengthString(_detailFlag, 1))
            End With
            Return theBuffer.ToString
        End Function
    End Structure

#End Region

#Region "W4 Record"
    ''' <summary>
    ''' Sends command 04/30 with the DI0SSN key and returns the employee's payroll master record
    ''' (a blank record when none exists or the server times out).
    ''' </summary>
    Friend Shared Function GetPPMRecord(ByRef SearchSocket As TELTANORSocketProxy, parms As PPM_REC_REQUEST_BUFFER, ByRef opErrInfo As String) As M_PAYROLL_MASTER
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = False
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetPPMRecord
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "04", "30", "00", "N", theParms)
        _IsSearching = True
        ' Reset here rather than in the handler, since on timeout or status 04 the handler never
        ' assigns it.
        _GetPPMRecordResult = New M_PAYROLL_MASTER(Nothing)
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPMRecord
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _GetPPMRecordResult
    End Function

    Private Shared Sub ProcessGetPPMRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing

        Select Case MH.strCmd
            Case "04"
                Select Case MH.strOption
                    Case "30"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPMRecord
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                RecArray = _SCB.Records

                                ' With no record, the blank master record set before sending stays
                                ' as the result.
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    GoTo Cleanup
                                Else
                                    ' FromString is called on the current blank instance with the
                                    ' proxy's ServerDataType, and its return value replaces the
                                    ' shared result.
                                    _GetPPMRecordResult = _GetPPMRecordResult.FromString(RecArray(0), _MySocketProxy.ServerDataType)
                                End If
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPMRecord
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                        End Select

Cleanup:
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Sends the same 04/30 lookup as GetPPMRecord but only reads the status: True when the reply
    ''' status is 04, False for 03, for a timeout and for any other 04/30 status.
    ''' </summary>
    Friend Shared Function IsW4New(ByRef SearchSocket As TELTANORSocketProxy, parms As PPM_REC_REQUEST_BUFFER, ByRef opErrInfo As String) As Boolean
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = False
            AddHandler .NotifyReceiveComplete, AddressOf ProcessIsW4New
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "04", "30", "00", "N", theParms)
        _IsSearching = True
        _IsW4NewResult = False
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessIsW4New
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        Return _IsW4NewResult
    End Function

    Private Shared Sub ProcessIsW4New(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Select Case MH.strCmd
            Case "04"
                Select Case MH.strOption
                    Case "30"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessIsW4New
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessIsW4New
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsW4NewResult = True
                        End Select
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Sends command 05/30 and waits on _IsProcessing rather than _IsSearching, listening on
    ''' NotifyProcessCommand. Returns True only on status 02; on 04 opErrInfo receives the server's
    ''' text.
    ''' </summary>
    Friend Shared Function SaveW4Record(ByRef SearchSocket As TELTANORSocketProxy, parms As PPM_REC_SAVE_REQUEST_BUFFER, ByRef opErrInfo As String) As Boolean
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            ' No caching: the outcome is read from the message header and strInfo, not from cached
            ' records.
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .SuppressStatus = True
            _mainForm.DisplayStatus("Registering Callback Delegate..")
            AddHandler .NotifyProcessCommand, AddressOf SaveW4RecordProcessCommand
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "05", "30", "00", "N", theParms)
        _IsProcessing = True
        _SaveW4RecordResult = False
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        _mainForm.DisplayStatus("Query sent to server. Waiting for reply..")
        ' Replies with statuses other than 02 and 04 leave _IsProcessing set, so the loop waits on
        ' for a final status or the timeout.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf SaveW4RecordProcessCommand
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        _mainForm.DisplayStatus(Nothing)
        opErrInfo = _SaveW4RecordErrInfo
        Return _SaveW4RecordResult
    End Function

    Private Shared Sub SaveW4RecordProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Select Case MH.strCmd
            Case "05"
                Select Case MH.strOption
                    Case "30"
                        Select Case MH.strStatus
                            ' 02 is the only status taken as a successful save; the error text is
                            ' cleared so opErrInfo comes back Nothing.
                            Case "02"
                                Try
                                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf SaveW4RecordProcessCommand
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                Catch ex As Exception

                                End Try
                                _SaveW4RecordErrInfo = Nothing
                                _SaveW4RecordResult = True
                                _IsProcessing = False
                            Case "04"
                                Try
                                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf SaveW4RecordProcessCommand
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                Catch ex As Exception

                                End Try
                                ' strInfo carries the server's message for a rejected save, handed
                                ' back through opErrInfo.
                                _SaveW4RecordErrInfo = strInfo
                                _SaveW4RecordResult = False
                                _IsProcessing = False
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Builds a W4_RECORD in order: the 04/30 master record, then for an existing record the
    ''' deferred pay balance (when permitted) and the SMF status from its retirement values, or for
    ''' a missing record the SMF status from defaults plus the new flag. Each step is a blocking
    ''' request.
    ''' </summary>
    Friend Shared Function GetW4Record(ByRef SearchSocket As TELTANORSocketProxy, theDI0SSN As String, theFY As String, theDefPayBalFlag As String, ByRef opErrInfo As String) As W4_RECORD
        Dim ppmErrInfo As String
        Dim ppmRequest As PPM_REC_REQUEST_BUFFER
        Dim theW4Rec As W4_RECORD
        theW4Rec = Nothing
        ppmRequest = New PPM_REC_REQUEST_BUFFER(theDI0SSN)
        ppmErrInfo = Nothing
        theW4Rec.PPMRec = GetPPMRecord(SearchSocket, ppmRequest, ppmErrInfo)

        Dim pendRetStatus As String
        Dim smfRequest As SMF_REQUEST_BUFFER
        Dim retSystem As String
        Dim defPayBalRequest As DEF_PAY_BAL_REQUEST_BUFFER
        Dim newPendRetStatus As String
        Dim newSmfRequest As SMF_REQUEST_BUFFER
        Dim newRetSystem As String
        ' A PpmSsn above zero marks the master record as existing; anything else takes the new-W4
        ' path.
        If theW4Rec.PPMRec.PpmSsn > 0 Then
            theW4Rec.DisplayDefPayBal = IsDefPayBalAvailable()
            If theW4Rec.DisplayDefPayBal Then
                defPayBalRequest = New DEF_PAY_BAL_REQUEST_BUFFER(theDI0SSN, theFY, theDefPayBalFlag)
                theW4Rec.DefPayBal = GetDefPayBalance(SearchSocket, defPayBalRequest, Nothing)
                If theW4Rec.DefPayBal Is Nothing Then
                    ' With no balance for theFY, asks once more for the prior year; if getFullYear
                    ' returns a four-digit year such as 2024, the retry sends 23, the last two
                    ' digits of 2023.
                    theFY = getFullYear(theFY)
                    theFY = CStr(CInt(theFY) - 1).Substring(2)
                    defPayBalRequest = New DEF_PAY_BAL_REQUEST_BUFFER(theDI0SSN, theFY, theDefPayBalFlag)
                    theW4Rec.DefPayBal = GetDefPayBalance(SearchSocket, defPayBalRequest, Nothing)
                End If
            End If
            ' Retirement system and pending status come from the master record, fitted to two
            ' characters each, and the SMF request is sent as not new.
            retSystem = GetFixedLengthString(theW4Rec.PPMRec.PpmRetSystem.ToString, 2)
            pendRetStatus = GetFixedLengthString(theW4Rec.PPMRec.PpmPendRet, 2)
            smfRequest = New SMF_REQUEST_BUFFER(theDI0SSN, retSystem, pendRetStatus, False)
            theW4Rec.SMFInfo = GetSMFRecord(SearchSocket, smfRequest, Nothing)
        Else
            ' A new record has no retirement data, so the SMF request sends 00, two blanks and the
            ' new flag.
            newRetSystem = "00"
            newPendRetStatus = Space(2)
            newSmfRequest = New SMF_REQUEST_BUFFER(theDI0SSN, newRetSystem, newPendRetStatus, True)
            theW4Rec.SMFInfo = GetSMFRecord(SearchSocket, newSmfRequest, Nothing)
            theW4Rec.IsNewW4 = True
        End If
        Return theW4Rec
    End Function

    ''' <summary>
    ''' Holds only the key, fitted to 12 characters by ToString.
    ''' </summary>
    Friend Structure PPM_REC_REQUEST_BUFFER
        Private _theBuffer As String
        Private Shared ReadOnly BUFFERSIZE As Integer = 12
        Public Sub New(theDI0SSN As String)
            _theBuffer = theDI0SSN
        End Sub

        Public Overrides Function ToString() As String
            Return GetFixedLengthString(_theBuffer, BUFFERSIZE)
        End Function
    End Structure

    ''' <summary>
    ''' Concatenates key, form ID and the master record's string for the proxy's data type as given,
    ''' with no width fitting.
    ''' </summary>
    Friend Structure PPM_REC_SAVE_REQUEST_BUFFER
        Private _theBuffer As String
        Private Shared ReadOnly BUFFERSIZE As Integer = 766
        Public Sub New(theDI0SSN As String, theFormID As String, thePPMRec As M_PAYROLL_MASTER)
            _theBuffer = theDI0SSN & theFormID & thePPMRec.AsString(_MySocketProxy.ServerDataType)
        End Sub

        Public Overrides Function ToString() As String
            Return _theBuffer
        End Function
    End Structure

    ''' <summary>
    ''' Combined result of GetW4Record; DisplayDefPayBal and DefPayBal are set only for existing
    ''' records, IsNewW4 only for new ones.
    ''' </summary>
    Friend Structure W4_RECORD
        Friend PPMRec As M_PAYROLL_MASTER
        Friend IsNewW4 As Boolean
        Friend CY As String
        Friend DisplayDefPayBal As Boolean
        Friend DefPayBal As String
        Friend SMFInfo As SMF_RECORD
    End Structure
#End Region

#Region "PCLIB Record"
    ''' <summary>
    ''' Sends command 13/01 and returns the parsed record, or a default one on timeout, status 04,
    ''' an empty reply or a reply that is blank or shorter than 36 characters.
    ''' </summary>
    Friend Shared Function GetPCLIBRecord(ByRef SearchSocket As TELTANORSocketProxy, parms As PCLIB_REQUEST_BUFFER, ByRef opErrInfo As String) As PCLIB_RECORD
        Dim SearchCmdInfo As ServerCommandInfo
        Dim theParms As String = parms.ToString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = False
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetPCLIBRecord
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        Dim SearchTaskInfo As ServerTaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchCmdInfo = New ServerCommandInfo(SearchTaskInfo, "13", "01", "00", "N", theParms)
        _IsSearching = True
        _GetPCLIBRecordResult = Nothing
        With SearchSocket
            .SendCommand(SearchTaskInfo, SearchCmdInfo)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPCLIBRecord
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        _mainForm.DisplayStatus(Nothing)
        Return _GetPCLIBRecordResult
    End Function

    Private Shared Sub ProcessGetPCLIBRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim RecArray() As String = Nothing

        Select Case MH.strCmd
            Case "13"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "03"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPCLIBRecord
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                RecArray = _SCB.Records
                                If RecArray(LBound(RecArray)) Is Nothing Then
                                    GoTo Cleanup
                                Else
                                    _GetPCLIBRecordResult = PCLIB_RECORD.FromString(RecArray(0))
                                End If
                            Case "04"
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPCLIBRecord
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                        End Select
Cleanup:
                        _IsSearching = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 40 characters: 12-character key, zero-filled 2-character theFY, 6-character calling program
    ''' name and 20 blanks.
    ''' </summary>
    Friend Structure PCLIB_REQUEST_BUFFER
        Private _theDI0SSN As String
        Private _theFY As String
        Private _callingProgramName As String
        Private _RFU As String
        Private Shared ReadOnly BUFFERSIZE As Integer = 40
        Public Sub New(theDI0SSN As String, theFY As String, thecallingProgramName As String)
            _theDI0SSN = theDI0SSN
            _theFY = theFY
            _callingProgramName = thecallingProgramName
            _RFU = Space(20)
        End Sub

        Public Overrides Function ToString() As String
            Dim theBuffer As New System.Text.StringBuilder(BUFFERSIZE)
            With theBuffer
                .Append(GetFixedLengthString(_theDI0SSN, 12))
                .Append(GetFixedLengthString(_theFY, 2, "0"c, False))
                .Append(GetFixedLengthString(_callingProgramName, 6))
                .Append(Space(20))
            End With
            Return theBuffer.ToString
        End Function
    End Structure

    ''' <summary>
    ''' Four one-character flags at offsets 0 to 3, then 4-character audit ID, date and time at 4, 8
    ''' and 12; at least 36 characters must be present.
    ''' </summary>
    Friend Structure PCLIB_RECORD
        Private _buffer As String
        Private _PCLIB_Locked As String
        Private _PCLIB_LockStatus As String
        Private _PCLIB_LockOverride As String
        Private _PCLIB_RFUFlag As String
        Private _PCLIB_AuditID As String
        Private _PCLIB_AuditDate As String
        Private _PCLIB_AuditTime As String
        Private _PCLIB_RFU As String
        Private Shared ReadOnly BUFFERSIZE As Integer = 36

        Friend ReadOnly Property Buffer() As String
            Get
                Return _buffer
            End Get
        End Property

        Friend Shared Function FromString(theString As String) As PCLIB_RECORD
            Dim theStr As String = theString
            If String.IsNullOrEmpty(Trim(theStr)) Then
                Return Nothing
            ElseIf theStr.Length < BUFFERSIZE Then
                Return Nothing
            End If

            ' Fields are taken by position; the reserved part is everything from offset 16 to the
            ' end, so its length follows the input.
            Return New PCLIB_RECORD With {._buffer = theStr, _
                                          ._PCLIB_Locked = theStr.Substring(0, 1), _
                                          ._PCLIB_LockStatus = theStr.Substring(1, 1), _
                                          ._PCLIB_LockOverride = theStr.Substring(2, 1), _
                                          ._PCLIB_RFUFlag = theStr.Substring(3, 1), _
                                          ._PCLIB_AuditID = theStr.Substring(4, 4), _
                                          ._PCLIB_AuditDate = theStr.Substring(8, 4), _
                                          ._PCLIB_AuditTime = theStr.Substring(12, 4), _
                                          ._PCLIB_RFU = theStr.Substring(16)}
        End Function

        ''' <summary>
        ''' Locked only when the lock flag converts to True and the override flag does not.
        ''' </summary>
        Friend ReadOnly Property IsLocked() As Boolean
            Get
                Dim lockedFlag As Boolean = HPYesNoToBoolean(_PCLIB_Locked)
                Dim overrideFlag As Boolean = HPYesNoToBoolean(_PCLIB_LockOverride)
                Return lockedFlag And Not overrideFlag
            End Get
        End Property
    End Structure
#End Region

    ''' <summary>
    ''' Ends whichever query or save is waiting on _IsSearching or _IsProcessing. That query's result stays at the value
    ''' it was reset to before sending, so the caller sees no record. Only the timeout handler
    ''' is removed here; each Get function removes its receive handler after its wait loop.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        ' This text is kept only in _GetW4RecordErrInfo; none of the Get functions copies it into
        ' its opErrInfo parameter.
        _GetW4RecordErrInfo = "Server timed out"
        _IsSearching = False
        _IsProcessing = False
    End Sub

End Class
