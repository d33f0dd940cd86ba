Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' All request state lives in shared fields, so only one server request can be in progress at a
''' time across the application.
''' </summary>
Public Class QuickPeekManager

    REM  DO NOT REMOVE
    REM  Holds the array of QUICK_PEEK structures returned by the server.
    Private Shared _QuickPeekResults() As QUICK_PEEK = Nothing
    REM  DO NOT REMOVE

    Private Shared _SearchSocket As TELTANORSocketProxy
    ''' <summary>
    ''' This is set before each send and cleared by a reply callback or the timeout handler. Both
    ''' wait loops spin on it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _QuickPeekDetail As QUICKPEEK_DETAIL


    ''' <summary>
    ''' Returns True only when the server supports the quick peek, it has source form links, and
    ''' none of them has a security flag of "X".
    ''' </summary>
    Public Shared Function ShouldQPBeDisplayed(ByVal theQP As QUICK_PEEK) As Boolean

        If Not theQP.ServerSupportFlag Then
            ShouldQPBeDisplayed = False
            Exit Function
        End If

        If theQP.SecuritySpec.theActualSourceForms Is Nothing Then
            ' The function exits with its default value, so a quick peek without source form links
            ' is not displayed.
            Exit Function
        End If

        For Each SourceFormEntry As LinkNode In theQP.SecuritySpec.theActualSourceForms
            If Trim(SourceFormEntry.SecurityFlag) = "X" Then
                ShouldQPBeDisplayed = False
                Exit Function
            End If
        Next

        ShouldQPBeDisplayed = True

    End Function

    REM  Returns a QUICKPEEK_DETAIL structure which contains the column and data record definitions for the layout of the specified
    REM  quick peek.
    Public Shared Function GetQuickPeekDetails(ByRef SearchSocket As TELTANORSocketProxy, ByVal QPRB As QUICKPEEK_REQUESTBUFFER) As QUICKPEEK_DETAIL

        ' The request is a fixed 200-character buffer: 8 + 12 + 2 + 178.
        Dim Req As String = QPRB.ToString()

        REM  Set the global parameters for the SCB object imported from TELTANORNetControls DLL.
        With _SCB
            REM  Set CACHING = True since the resulting array is fairly large.
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            REM   Remove all records from the array
            .ResetRecords()
            REM  Turn STATUS messages back on
            .SuppressStatus = False

            REM  Add delegate for callback
            _mainForm.DisplayStatus("Registering Callback Delegate..")
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeekDetails
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut
        End With

        REM  Assign the socket to the global variable.
        _SearchSocket = SearchSocket

        REM  Send the Command and wait for replies.
        With _SearchSocket
            .TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
            ' Option "02" must match the Case "02" test in ProcessGetQuickPeekDetails. If it does
            ' not, the reply is ignored and the wait loop ends only on timeout.
            .CommandInfo = New ServerCommandInfo(_SearchSocket.TaskInfo, "10", "02", "00", "N", Req)
        End With

        REM  Async
        _QuickPeekDetail = Nothing
        _IsProcessing = True
        _SearchSocket.SendCommand(_SearchSocket.TaskInfo, _SearchSocket.CommandInfo)

        _mainForm.DisplayStatus("Query sent to server. Waiting for reply..")
        ' The loop pumps Windows messages, so UI events run before this call returns. It ends only
        ' when a reply callback or HandleTimeOut clears _IsProcessing. The result is whatever the
        ' shared field holds at that point.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        REM  Remove the event handler from the delegate.
        Try
            ' The timeout handler may already have removed this handler, so a failure here is
            ' ignored.
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut
        Catch ex As Exception

        End Try
        _mainForm.DisplayStatus(Nothing)

        ' The returned structure is a copy of the shared field.
        Return _QuickPeekDetail

    End Function


    REM  Returns a list of quicks peeks available for the specified key.
    Public Shared Function GetQuickPeeks(ByRef SearchSocket As TELTANORSocketProxy, ByVal Key As String) As QUICK_PEEK()

        GetQuickPeeks = Nothing
        Dim strReq As String = Key

        REM  Set the global parameters for the SCB object imported from TELTANORNetControls DLL.
        With _SCB
            REM  Set CACHING = True since the resulting array is fairly large.
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            REM   Remove all records from the array
            .ResetRecords()
            REM  Turn STATUS messages back on
            .SuppressStatus = False

            REM  Add delegate for callback
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeeks
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut
        End With


        REM  Assign the socket to the global variable.
        _SearchSocket = SearchSocket

        REM  Send the Command and wait for replies.
        With _SearchSocket
            .TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
            ' Option "01" must match the Case "01" test in ProcessGetQuickPeeks. The two requests
            ' differ only in this code and the payload.
            .CommandInfo = New ServerCommandInfo(_SearchSocket.TaskInfo, "10", "01", "00", "N", strReq)
        End With

        REM  Async
        _QuickPeekResults = Nothing
        _IsProcessing = True
        _SearchSocket.SendCommand(_SearchSocket.TaskInfo, _SearchSocket.CommandInfo)

        REM  Wait here until the response comes back from the server
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        REM  Remove the event handler from the delegate.
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut
        Catch ex As Exception

        End Try
        ' The caller receives the shared array itself. The next GetQuickPeeks call clears the
        ' field and builds a new array.
        Return _QuickPeekResults

    End Function

    Public Shared Sub DisplayQuickPickDetails(ByVal caller As Object, _
                                              ByVal theQuikPeek As QUICK_PEEK, _
                                              ByVal qpd As QUICKPEEK_DETAIL, _
                                              ByVal QPName As String, _
                                              ByVal EmployeeName As String)

        REM  Throw up an error message if no data records were found.
        If qpd.TwoDArrayOfRecords Is Nothing Then
            ' TwoDArrayOfRecords is Nothing after an empty reply, a no-data status, or a detail
            ' that was never parsed.
            MsgBox("No " & QPName & " records found for " & EmployeeName, MsgBoxStyle.Exclamation, QPName & " for " & EmployeeName)
            Exit Sub
        End If

        REM  Create the New "Grid View" form which will display the results.
        REM  This is where we dynamically add all the controls to the Grid
        REM  so that it is fully formatted when it is displayed.
        Dim gridView As New frmQuickPeeksGridView(theQuikPeek, qpd)
        gridView.DisplayQPDetail(qpd)

        REM  Display the form with the NAME of the Quick Peek that was requested.
        gridView.Text = QPName & " for " & EmployeeName
        ' TryCast yields Nothing for a caller that is not a Form, and the dialog then opens with
        ' no owner.
        Dim LocalCaller As System.Windows.Forms.Form = TryCast(caller, System.Windows.Forms.Form)
        If LocalCaller IsNot Nothing Then
            gridView.ShowDialog(LocalCaller)
        Else
            gridView.ShowDialog()
        End If
        gridView.Dispose()

    End Sub

    REM  For "Get Quick Peek Details".
    Private Shared Sub ProcessGetQuickPeekDetails(ByVal sender As Object, _
                                            ByRef MH As MessageHeaderNET, _
                                            ByVal strInfo As String, _
                                            ByVal ServerReqStatus As ServerRequestStatus)

        REM  Declare a new string array to hold the returned records.
        Dim a_strRecords() As String = Nothing

        REM  Check the MH structure passed back from the server.
        With MH
            REM  Check the command code
            Select Case .strCmd
                REM  RESULTS from our Search Request.
                Case "10"
                    REM  Check the Message Option code
                    Select Case .strOption
                        Case "02"
                            REM  Check the status code.
                            Select Case .strStatus
                                ' Status 03 is the completed reply with records, and 04 ends the
                                ' request with no data. Every status under this option clears
                                ' _IsProcessing, but only these two detach the handlers.
                                Case "03"
                                    REM  Remove the delegate
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeekDetails
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut

                                    REM  Return the records into the array.
                                    a_strRecords = _SCB.Records

                                    REM  Check first element to see if it is empty.
                                    If a_strRecords(LBound(a_strRecords)) Is Nothing Then
                                        ' An empty detail leaves TwoDArrayOfRecords as Nothing,
                                        ' which DisplayQuickPickDetails reports as no records
                                        ' found.
                                        _QuickPeekDetail = New QUICKPEEK_DETAIL()
                                        _IsProcessing = False
                                        Exit Sub
                                    End If

                                    REM  Parse the records into a QUICKPEEK_DETAIL structure.
                                    Dim qpd As New QUICKPEEK_DETAIL()
                                    _QuickPeekDetail = qpd.FromStringArray(a_strRecords)

                                Case "04"
                                    REM  Remove the delegate
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeekDetails
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut
                                    ' _QuickPeekDetail is a structure, so Nothing stores a default
                                    ' instance with Nothing arrays. Callers then see
                                    ' TwoDArrayOfRecords as Nothing.
                                    _QuickPeekDetail = Nothing

                            End Select

                            REM  Reset the ISPROCESSING flag.
                            _IsProcessing = False

                    End Select
            End Select

        End With

    End Sub

    REM  For "GetQuickPeeks".
    Private Shared Sub ProcessGetQuickPeeks(ByVal sender As Object, _
                                            ByRef MH As MessageHeaderNET, _
                                            ByVal strInfo As String, _
                                            ByVal ServerReqStatus As ServerRequestStatus)

        REM  Declare a new string array to hold the returned records.
        Dim a_strRecords() As String = Nothing


        REM  Check the MH structure passed back from the server.
        With MH
            REM  Check the command code
            Select Case .strCmd
                REM  RESULTS from our Search Request.
                Case "10"
                    REM  Check the Message Option code
                    Select Case .strOption
                        Case "01"
                            REM  Check the status code.
                            Select Case .strStatus
                                Case "03"
                                    REM  Remove the delegate
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeeks
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut

                                    REM  Return the records into the array.
                                    a_strRecords = _SCB.Records

                                    REM  Check first element to see if it is empty.
                                    If a_strRecords(LBound(a_strRecords)) Is Nothing Then
                                        ' An empty reply yields a one-element array holding a
                                        ' default QUICK_PEEK. Its ServerSupportFlag is False, so
                                        ' ShouldQPBeDisplayed returns False for it.
                                        ReDim _QuickPeekResults(0)
                                        _IsProcessing = False
                                        Exit Sub
                                    End If

                                    Dim cnt As Integer = 0
                                    Dim cnt1 As Integer = 0
                                    ' The width 100 matches both QUICK_PEEK.Size and
                                    ' QUICK_PEEK_SECURITY_SPEC.Size, since both record kinds
                                    ' arrive in one stream.
                                    Dim w_strInfo() As String = SplitRecords(a_strRecords, 100)
                                    REM  Loop through the RESULTS string array; parse them into QUICK_PEEK elements.
                                    For Each record In w_strInfo
                                        REM  Is it a SECURITY record?
                                        If record.Substring(0, 8) <> "SECURITY" Then
                                            ' The array grows by one for each quick peek. Because
                                            ' cnt starts at 0, entries left over from an earlier
                                            ' call are discarded.
                                            ReDim Preserve _QuickPeekResults(cnt)
                                            _QuickPeekResults(cnt) = QUICK_PEEK.FromString(record)
                                            cnt += 1
                                        Else
                                            REM  Add security record..
                                            _QuickPeekResults(cnt1).SecuritySpec = QUICK_PEEK_SECURITY_SPEC.FromString(record)
                                            cnt1 += 1
                                        End If
                                    Next


                                Case "04"
                                    REM  Remove the delegate
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeeks
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut
                                    ' A no-data status gives the same single default element as an
                                    ' empty reply, so callers always receive a non-empty array
                                    ' from a completed reply.
                                    ReDim _QuickPeekResults(0)
                            End Select

                            REM  Reset the ISPROCESSING flag.
                            _IsProcessing = False

                    End Select

            End Select

        End With

    End Sub

    ''' <summary>
    ''' A timeout only ends the wait. The result fields keep the values set before the request was sent.
    ''' </summary>
    Private Shared Sub HandleTimeOut(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeeks
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetQuickPeekDetails
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeOut
        Catch ex As Exception

        End Try
        _IsProcessing = False
    End Sub


#Region " Public Structures "

    ''' <summary>
    ''' The layout is 8 + 8 + 4 + 80 = 100 characters, and the record is identified by the
    ''' "SECURITY" prefix.
    ''' </summary>
    Public Structure QUICK_PEEK_SECURITY_SPEC
        Public Const Size As Integer = 100
        REM  *
        REM  *  DEFINE THE QUICK PEEK SECURITY SPECIFICATION DATA STRUCTURE
        REM  *
        REM   	ALPHA	8		QUICK PEEK SECURITY INDICATOR = "SECURITY"
        REM  	ALPHA	8		QUICK PEEK ID (CONTAINS IDENTIFIER OF ASSOCIATED QUICK PEEK).
        REM  	ALPHA	4		SOURCE FORM ID (THE IDENTIFIER OF THE SOURCE FORM BEING LINKED TO).
        REM  	BLANK	80		RFU ("RESERVE FOR FUTURE USE")
        Public QPSecurityIndicator As String
        Public ID As String
        Public SourceFormID As String
        Public RFU As String

        REM  Actual source forms / links.
        Public theActualSourceForms() As LinkNode

        REM  Instantiate the new function for the security spec object.
        Public Shared Function FromString(ByVal theString As String) As QUICK_PEEK_SECURITY_SPEC
            If theString Is Nothing Then Return Nothing
            ' Exit Function in a structure-returning function gives a default instance, so short
            ' input yields empty fields.
            If theString.Length < Size Then Exit Function

            Dim theQuickPeekSecuritySpec As New QUICK_PEEK_SECURITY_SPEC()

            With theQuickPeekSecuritySpec
                .QPSecurityIndicator = theString.Substring(0, 8)
                .ID = theString.Substring(8, 8)
                .SourceFormID = theString.Substring(16, 4)
                ' RFU runs to the end of the input with no truncation, so extra characters past
                ' 100 end up here.
                .RFU = theString.Substring(20)
                ' This stays Nothing here. While it is Nothing, ShouldQPBeDisplayed returns False.
                .theActualSourceForms = Nothing
            End With

            Return theQuickPeekSecuritySpec
        End Function

    End Structure


    REM  Used when comming FROM the server
    Public Structure QUICK_PEEK
        REM  Size of the structure.
        Public Const Size As Integer = 100
        REM  *
        REM  *  DEFINE THE QUICK PEEK INFORMATION DATA STRUCTURE
        REM  *
        REM  *
        REM  	ALPHA	8		QUICK PEEK ID
        REM  	ALPHA	50		FORMAL NAME FOR THE QUICK PEEK
        REM  	ALPHA	3		CLASS IDENTIFICATION (DI or Connecting Form ID)
        REM  	ALPHA	1		SERVER SUPPORT FLAG ("Y", "N", or blank)
        REM  	ALPHA	10		DEFAULT LABEL FOR QUICK PEEK
        REM  	BLANK	27		RFU ("RESERVE FOR FUTURE USE")

        Public ID As String
        Public Description As String
        Public ClassID As String
        Public ServerSupportFlag As Boolean
        Public DefaultLabel As String
        Public RFU As String

        Public CustomLabel As String
        Public SecuritySpec As QUICK_PEEK_SECURITY_SPEC

        REM  Instantiate a new QUICK_PEEK structure.
        Public Shared Function FromString(ByVal theString As String) As QUICK_PEEK
            If theString Is Nothing Then Return Nothing
            If theString.Length < Size Then Exit Function

            Dim theQuickPeek As New QUICK_PEEK()

            With theQuickPeek
                .ID = theString.Substring(0, 8)
                .Description = theString.Substring(8, 50)
                .ClassID = theString.Substring(58, 3)
                .ServerSupportFlag = HPYesNoToBoolean(theString.Substring(61, 1))
                .DefaultLabel = theString.Substring(62, 10)
                ' CustomLabel starts equal to the untrimmed 10-character default label and is what
                ' ToString shows.
                .CustomLabel = .DefaultLabel
                .RFU = theString.Substring(72)
                .SecuritySpec = Nothing
            End With

            Return theQuickPeek
        End Function

        ''' <summary>
        ''' Windows Forms list controls display an item's ToString, so quick peeks appear under
        ''' CustomLabel.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.CustomLabel
        End Function
    End Structure

    Public Structure QUICKPEEK_REQUESTBUFFER

        REM  *
        REM  *  QUICK PEEK REQUEST BUFFER FOR VARIOUS QUICK PEEK COMMANDS.
        REM  *
        REM  	ALPHA	8 BYTES		QUICK PEEK ID LOOKUP
        REM  	ALPHA	12 BYTES	KEY FOR LOOKUP QUICK PEEK (TYPICALLY, THIS WOULD BE THE EMPLOYEE SSN)
        REM  	ALPHA	2 BYTES		FISCAL YEAR FOR KEY (USED IF SEARCH SHOULD RETURN FISCAL-YEAR SPECIFIC DATA)
        REM  	ALPHA	178 BYTES	GENERIC AREA, AREA CAN BE USED TO PASS RELATED KEYS OR OTHER INFORMATION THAT MAY BE REQUIRED IN THE REQUEST BUFFER FOR LOOKUP.

        Public QuickPeekID As String
        Public Di0SSN As String
        Public FiscalYear As String
        Public GenericArea As String

        Public Const Size As Integer = 200

        Public Sub New(ByVal id As String, _
                       ByVal Di As String, _
                       ByVal ssn As String, _
                       ByVal FY As String, _
                       ByVal pGenericArea As String)

            If Not id Is Nothing Then
                Me.QuickPeekID = GetFixedLengthString(id, 8, " ", True)
            End If

            ' If either Di or ssn is Nothing, Di0SSN stays Nothing and ToString writes 12 spaces.
            If Not Di Is Nothing AndAlso Not ssn Is Nothing Then
                ' The result is 2 characters of Di, then a literal "0", then 9 characters of ssn,
                ' for 12 characters in total. This matches the 12-character key field.
                Me.Di0SSN = GetFixedLengthString(Di, 2, "0") & "0" & GetFixedLengthString(ssn, 9, "0")
            End If

            If Not FY Is Nothing Then
                Me.FiscalYear = GetFixedLengthString(FY, 2, "0")
            End If

            If Not pGenericArea Is Nothing Then
                Me.GenericArea = GetFixedLengthString(pGenericArea, 178, CChar(Space(1)), True)
            End If

        End Sub

        Public Sub New(ByVal id As String, _
                       ByVal Di As String, _
                       ByVal ssn As String, _
                       ByVal pGenericArea As String)

            ' This overload always requests fiscal year "00".
            Me.New(id, Di, ssn, "00", pGenericArea)

        End Sub


        ''' <summary>
        ''' A field that is Nothing or blank is replaced by filler of its own width. Fiscal year
        ''' uses zeros, and the other fields use spaces. The 200-character length holds only if the
        ''' fields that are set have their declared widths.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim strBuffer As New System.Text.StringBuilder()

            REM  CHECK TO SEE IF A NULL THIS IS BECAUSE VALUE CAN BE DI ONLY FOR STAFFING REQUEST
            If Not QuickPeekID Is Nothing Then
                If Trim(QuickPeekID).Length > 0 Then
                    strBuffer.Append(QuickPeekID)
                Else
                    strBuffer.Append(Space(8))
                End If
            Else
                strBuffer.Append(Space(8))
            End If

            REM  CHECK TO SEE IF A NULL THIS IS BECAUSE VALUE CAN BE DI ONLY FOR STAFFING REQUEST
            If Not Di0SSN Is Nothing Then
                If Trim(Di0SSN).Length > 0 Then
                    strBuffer.Append(Di0SSN)
                Else
                    strBuffer.Append(Space(12))
                End If
            Else
                strBuffer.Append(Space(12))
            End If

            REM  CHECK TO SEE IF A NULL THIS IS BECAUSE VALUE CAN BE DI ONLY FOR STAFFING REQUEST
            If Not FiscalYear Is Nothing Then
                If Trim(FiscalYear).Length > 0 Then
                    strBuffer.Append(FiscalYear)
                Else
                    strBuffer.Append(New String("0", 2))
                End If
            Else
                strBuffer.Append(New String("0", 2))
            End If

            REM  CHECK TO SEE IF A NULL THIS IS BECAUSE VALUE CAN BE DI ONLY FOR STAFFING REQUEST
            If Not GenericArea Is Nothing Then
                If Trim(GenericArea).Length > 0 Then
                    strBuffer.Append(GenericArea)
                Else
                    strBuffer.Append(Space(178))     REM  BLANK FILL
                End If
            Else
                strBuffer.Append(Space(178))     REM  BLANK FILL
            End If

            REM  Return the string that contains our request.
            Return strBuffer.ToString()
        End Function

    End Structure

    Public Structure QUICKPEEK_HEADER
        REM  *
        REM  *  DEFINE THE QUICK PEEK DETAIL DATA STRUCTURE
        REM  *
        REM  QUICK PEEK RECORD HEADER CONTAINS THE FORMAL NAME OF THE QUICK PEEK AND OTHER INFORMATION THAT PERTAINS TO
        REM  THE DESCRIPTION OF THE QUICK PEEK RECORDS FOLLOWING THE HEADER RECORD. THE HEADER RECORD RELATES TO ALL FOLLOWING
        REM  QUICK PEEK DETAIL RECORDS UNTIL THE FIRST RECORD ENCOUNTERED THAT IS NOT A DETAIL RECORD ("M" or "D"). THE NAME OF
        REM  THE QUICK PEEK IS NOT USED, AT THIS TIME, BY THE TELTANOR MANAGER. THERE IS NO EXPECTATION THAT TELTANOR CT DISPLAY OR USE
        REM  THE NAME OF THE QUICK PEEK.
        REM  APP RETURNED - QUICK PEEK RECORD HEADER
        REM  	ALPHA	1				QUICK PEEK HEADER RECORD INDICATOR ("H" = HEADER RECORD, "D" = DETAIL RECORD, "M" = DETAIL RECORD - MERGE)
        REM  	ALPHA	1				QUICK PEEK OUTPUT TYPE ("D" = DETAIL, "M" = MERGE)
        REM  	NUMERIC	4				QUICK PEEK RECORD LENGTH
        REM  	BLANK	194				RFU ("RESERVE FOR FUTURE USE")
        REM  ----------------------------------------------------------------
        REM  TOTAL	200 BYTES/RECORD
        Public Const Size As Integer = 200

        Public HeaderIndicator As String
        Public OutputType As String
        Public RecordLength As Integer
        Public RFU As String


        REM  Instantiate a new QUICKPEEK_HEADER structure.
        Public Shared Function FromString(ByVal theString As String) As QUICKPEEK_HEADER
            If theString Is Nothing Then Return Nothing
            If theString.Length < Size Then Exit Function
            ' Input longer than 200 characters is cut, so RFU is always 194 characters.
            If theString.Length > Size Then theString = theString.Substring(0, Size)

            Dim qpdh As New QUICKPEEK_HEADER()

            With qpdh
                .HeaderIndicator = theString.Substring(0, 1)
                .OutputType = theString.Substring(1, 1)

                Try
                    ' Integer.Parse failure leaves RecordLength at 0, because Nothing is 0 for
                    ' Integer.
                    .RecordLength = Integer.Parse(Trim(theString.Substring(2, 4)))
                Catch ex As Exception
                    .RecordLength = Nothing
                End Try

                .RFU = theString.Substring(6)
            End With

            Return qpdh
        End Function

    End Structure

    Public Structure QUICKPEEK_COLUMN_DESCRIPTOR
        REM  *
        REM  * DEFINE THE QUICK PEEK DETAIL DATA STRUCTURE
        REM  *
        REM  QUICK PEEK COLUMN DESCRIPTOR RECORD CONTAINS THE DEFINITION OF THE MULTIPLE COLUMNS THAT PERTAIN TO THE QUICK PEEK.
        REM  THESE RECORDS DESCRIBE THE INDIVIDUAL COLUMNS REQUIRED TO DISPLAY RELATED QUICK PEEK DATA. THERE CAN BE A MAXIMUM
        REM  OF 80 COLUMN DESCRIPTOR RECORDS PER QUICK PEEK IDENTIFIER.
        REM  APP RETURNED - QUICK PEEK COLUMN DESCRIPTOR RECORD
        REM  	ALPHA	1		COLUMN DESCRIPTOR RECORD INDICATOR ("D" = COLUMN DESCRIPTOR RECORD)
        REM  	NUMERIC	2		COLUMN NUMBER (OF COLUMN DESCRIPTOR)
        REM  	NUMERIC	3		COLUMN START (POSITION OF DATA)
        REM  	NUMERIC	2		COLUMN LENGTH (OF DATA)
        REM  	ALPHA	1		COLUMN DATA TYPE ("C" = CHARACTER, "I" = INTEGER, "D" = DATE, "$" = DOLLAR)
        REM  	ALPHA	50		COLUMN HEADER (FORMAL NAME OF COLUMN, MAY BE REPRESENTED WITH MULTIPLE COLUMN HEADERS)
        REM  	ALPHA	1		KEY FLAG ("Y", "N", or blank)
        REM  	ALPHA	1		SEQUENCE FLAG ("Y", "N", or blank)
        REM  	ALPHA	1		COLUMN HIDE FLAG ("Y", "N", or blank)
        REM  	ALPHA	1		COLUMN JUSTIFICATION ("L" = LEFT, "R" = RIGHT, "C" = CENTER, etc., defaults to "L")
        REM  	ALPHA	8		FORMAL COLUMN IDENTIFIER (WILL INITIALLY BE ALL BLANKS)
        REM  	BLANK	120		RFU ("RESERVE FOR FUTURE USE")
        REM  ----------------------------------------------------------------
        REM  TOTAL	200 BYTES/RECORD

        Public Const Size As Integer = 200

        Public ColumnDescIndicator As String
        Public ColumnNumber As Integer
        Public ColumnStart As Integer
        Public ColumnLength As Integer
        Public ColumnDataType As String
        Public ColumnHeader As String
        Public KeyFlag As String
        Public SequenceFlag As String
        Public ColumnHideFlag As String
        Public ColumnJustification As String
        Public FormalColumnIdentifier As String
        Public RFU As String


        REM  Instantiate a new QUICKPEEK_COLUMN_DESCRIPTOR structure.
        Public Shared Function FromString(ByVal theString As String) As QUICKPEEK_COLUMN_DESCRIPTOR
            If theString Is Nothing Then Return Nothing
            If theString.Length < Size Then Exit Function
            If theString.Length > Size Then theString = theString.Substring(0, Size)

            Dim QPCD As New QUICKPEEK_COLUMN_DESCRIPTOR()

            With QPCD
                .ColumnDescIndicator = theString.Substring(0, 1)
                Try
                    ' Each numeric field falls back to 0 when it is blank or not a number.
                    .ColumnNumber = Integer.Parse(Trim(theString.Substring(1, 2)))
                Catch ex As Exception
                    .ColumnNumber = Nothing
                End Try

                Try
                    .ColumnStart = Integer.Parse(Trim(theString.Substring(3, 3)))
                Catch ex As Exception
                    .ColumnStart = Nothing
                End Try

                Try
                    .ColumnLength = Integer.Parse(Trim(theString.Substring(6, 2)))
                Catch ex As Exception
                    .ColumnLength = Nothing
                End Try

                .ColumnDataType = theString.Substring(8, 1)
                ' Header text and flags are trimmed so "Y" comparisons work, while ColumnDataType
                ' is kept untrimmed.
                .ColumnHeader = Trim(theString.Substring(9, 50))
                .KeyFlag = Trim(theString.Substring(59, 1))
                .SequenceFlag = Trim(theString.Substring(60, 1))
                .ColumnHideFlag = Trim(theString.Substring(61, 1))
                .ColumnJustification = Trim(theString.Substring(62, 1))
                .FormalColumnIdentifier = Trim(theString.Substring(63, 8))
                .RFU = theString.Substring(71)
            End With

            Return QPCD
        End Function

    End Structure

    Public Structure QUICKPEEK_DATARECORD
        REM  *
        REM  * DEFINE THE QUICK PEEK DETAIL DATA STRUCTURE
        REM  *
        REM  QUICK PEEK DATA RECORD CONTAINS THE SEQUENCE OF DATA ASSOCIATED WITH THE QUICK PEEK (MULTIPLE DATA RECORDS MAY
        REM  EXIST PER QUICK PEEK DEPENDING ON THE SELECTED KEY, i.e. SSN). THESE RECORDS FOLLOW THE COLUMN DESCRIPTOR RECORDS..
        REM  THE DATA RECORDS BEGIN IN COLUMN 2 JUST AFTER THE DATA RECORD IDENTIFIER AS DEFINED BY "QP-COLUMN-START" AND
        REM  "QP-COLUMN-LENGTH" DEFINED ABOVE.
        REM  APP RETURNED Dynamic Length - QUICK PEEK DATA RECORDS
        REM  	ALPHA	1				DATA RECORD IDENTIFIER - QUICK PEEK DATA RECORD IDENTIFIER ("D" = DETAIL RECORD, "M" = MERGE RECORD
        REM  	ALPHA	RECORD LENGTH-1		ACTUAL DATA (WILL BE CONTAINED IN POSITIONS 2 THROUGH QUICK PEEK RECORD LENGTH)
        REM  ----------------------------------------------------------------

        Public Shared Size As Integer


        Public DataRecordIndicator As String
        Public ActualData As String

        REM  Instantiate a new QUICKPEEK_DATARECORD
        Public Shared Function FromString(ByVal theString As String) As QUICKPEEK_DATARECORD
            If theString Is Nothing Then Return Nothing
            If theString.Length < Size Then Exit Function
            If theString.Length > Size Then theString = theString.Substring(0, Size)


            Dim qpdr As New QUICKPEEK_DATARECORD()

            With qpdr
                ' ActualData keeps everything after the indicator, up to Size minus 1 characters.
                .DataRecordIndicator = theString.Substring(0, 1)
                .ActualData = theString.Substring(1)
            End With

            Return qpdr
        End Function

    End Structure

#End Region


#Region " QUICK PEEK DETAILS STRUCTURE vbGOODNESS "

    Public Structure QUICKPEEK_DETAIL
        REM  *
        REM  * DEFINE THE QUICK PEEK DETAIL DATA STRUCTURE
        REM  *
        REM  QUICK PEEK RECORD HEADER CONTAINS THE FORMAL NAME OF THE QUICK PEEK AND OTHER INFORMATION THAT PERTAINS TO
        REM  THE DESCRIPTION OF THE QUICK PEEK RECORDS FOLLOWING THE HEADER RECORD. THE HEADER RECORD RELATES TO ALL FOLLOWING
        REM  QUICK PEEK DETAIL RECORDS UNTIL THE FIRST RECORD ENCOUNTERED THAT IS NOT A DETAIL RECORD ("M" or "D"). THE NAME OF
        REM  THE QUICK PEEK IS NOT USED, AT THIS TIME, BY THE TELTANOR MANAGER. THERE IS NO EXPECTATION THAT TELTANOR CT DISPLAY OR USE
        REM  THE NAME OF THE QUICK PEEK.
        REM  APP RETURNED - QUICK PEEK RECORD HEADER
        REM  	ALPHA	1				QUICK PEEK HEADER RECORD INDICATOR ("H" = HEADER RECORD, "D" = DETAIL RECORD, "M" = DETAIL RECORD - MERGE)
        REM  	ALPHA	1				QUICK PEEK OUTPUT TYPE ("D" = DETAIL, "M" = MERGE)
        REM  	NUMERIC	4				QUICK PEEK RECORD LENGTH
        REM  	BLANK	194				RFU ("RESERVE FOR FUTURE USE")
        REM  ----------------------------------------------------------------
        REM  TOTAL	200 BYTES/RECORD
        Public Header As QUICKPEEK_HEADER


        REM  *
        REM  * DEFINE THE QUICK PEEK DETAIL DATA STRUCTURE
        REM  *
        REM  QUICK PEEK COLUMN DESCRIPTOR RECORD CONTAINS THE DEFINITION OF THE MULTIPLE COLUMNS THAT PERTAIN TO THE QUICK PEEK.
        REM  THESE RECORDS DESCRIBE THE INDIVIDUAL COLUMNS REQUIRED TO DISPLAY RELATED QUICK PEEK DATA. THERE CAN BE A MAXIMUM
        REM  OF 80 COLUMN DESCRIPTOR RECORDS PER QUICK PEEK IDENTIFIER.
        REM  APP RETURNED - QUICK PEEK COLUMN DESCRIPTOR RECORD
        REM  	ALPHA	1		COLUMN DESCRIPTOR RECORD INDICATOR ("D" = COLUMN DESCRIPTOR RECORD)
        REM  	NUMERIC	2		COLUMN NUMBER (OF COLUMN DESCRIPTOR)
        REM  	NUMERIC	3		COLUMN START (POSITION OF DATA)
        REM  	NUMERIC	2		COLUMN LENGTH (OF DATA)
        REM  	ALPHA	1		COLUMN DATA TYPE ("C" = CHARACTER, "I" = INTEGER, "D" = DATE, "$" = DOLLAR)
        REM  	ALPHA	50		COLUMN HEADER (FORMAL NAME OF COLUMN, MAY BE REPRESENTED WITH MULTIPLE COLUMN HEADERS)
        REM  	ALPHA	1		KEY FLAG ("Y", "N", or blank)
        REM  	ALPHA	1		SEQUENCE FLAG ("Y", "N", or blank)
        REM  	ALPHA	1		COLUMN HIDE FLAG ("Y", "N", or blank)
        REM  	ALPHA	1		COLUMN JUSTIFICATION ("L" = LEFT, "R" = RIGHT, "C" = CENTER, etc., defaults to "L")
        REM  	ALPHA	8		FORMAL COLUMN IDENTIFIER (WILL INITIALLY BE ALL BLANKS)
        REM  	BLANK	120		RFU ("RESERVE FOR FUTURE USE")
        REM  ----------------------------------------------------------------
        REM  TOTAL	200 BYTES/RECORD
        Public ColumnDescriptors() As QUICKPEEK_COLUMN_DESCRIPTOR


        REM  *
        REM  * DEFINE THE QUICK PEEK DETAIL DATA STRUCTURE
        REM  *
        REM  QUICK PEEK DATA RECORD CONTAINS THE SEQUENCE OF DATA ASSOCIATED WITH THE QUICK PEEK (MULTIPLE DATA RECORDS MAY
        REM  EXIST PER QUICK PEEK DEPENDING ON THE SELECTED KEY, i.e. SSN). THESE RECORDS FOLLOW THE COLUMN DESCRIPTOR RECORDS..
        REM  THE DATA RECORDS BEGIN IN COLUMN 2 JUST AFTER THE DATA RECORD IDENTIFIER AS DEFINED BY "QP-COLUMN-START" AND
        REM  "QP-COLUMN-LENGTH" DEFINED ABOVE.
        REM  APP RETURNED Dynamic Length - QUICK PEEK DATA RECORDS
        REM  	ALPHA	1				DATA RECORD IDENTIFIER - QUICK PEEK DATA RECORD IDENTIFIER ("D" = DETAIL RECORD, "M" = MERGE RECORD
        REM  	ALPHA	RECORD LENGTH-1		ACTUAL DATA (WILL BE CONTAINED IN POSITIONS 2 THROUGH QUICK PEEK RECORD LENGTH)
        REM  ----------------------------------------------------------------
        Public DataRecords() As QUICKPEEK_DATARECORD


#Region " Variables needed for 2D Array of Records. "
        Public ReadOnly Property TwoDArrayOfRecords() As String(,)
            Get
                REM  Return the 2D array of records.
                Return mTwoDArrayOfRecords
            End Get
        End Property

        Private mTwoDArrayOfRecords(,) As String

#End Region

        REM  Parses out the string array into our own user defined type.
        Public Function FromStringArray(ByVal theStringArray() As String) As QUICKPEEK_DETAIL
            If theStringArray Is Nothing Then Return Nothing
            ' Fewer than two elements, meaning no data records, returns a default detail with
            ' every array Nothing.
            If theStringArray.Length < 2 Then Exit Function

            REM  Loop through all the COLUMN DESCRIPTOR RECORDS first to build the internal structure.
            Dim i As Integer = 0
            Dim b As Integer = 0
            Dim j As Integer = 0
            ' KeyColumnIndex stays 0 when no column is flagged, so merge then keys on the first
            ' column. If several columns are flagged, the last one wins.
            Dim KeyColumnIndex As Integer = 0
            Dim SeqColumnIndex As Integer = 0

            REM  Parse the HEADER RECORD first to prepare the data for the column and data records that follow.
            Try
                ' A header parse failure is swallowed, leaving a default header with RecordLength
                ' 0 and OutputType Nothing. Parsing then continues in non-merge mode.
                Me.Header = QUICKPEEK_HEADER.FromString(theStringArray(0).Substring(0, QUICKPEEK_HEADER.Size))
            Catch ex As Exception

            End Try

            Try
                ' Everything after the first 200 characters of element 0 is taken as column
                ' descriptors.
                Dim arrayOfOne() As String = New String() {theStringArray(0).Substring(QUICKPEEK_HEADER.Size)}
                REM  Split Records into 200 byte buffers
                Dim ColDescRecords() As String = SplitRecords(arrayOfOne, QUICKPEEK_COLUMN_DESCRIPTOR.Size)

                REM  Loop through the array.
                REM  Redim the array.
                For Each strRecord As String In ColDescRecords
                    ReDim Preserve Me.ColumnDescriptors(i)

                    Me.ColumnDescriptors(i) = QUICKPEEK_COLUMN_DESCRIPTOR.FromString(strRecord)

                    REM  FIND AND SAVE KEY COLUMN INDEX HERE, IF ANY 
                    REM  ********************************************
                    If UCase(Me.ColumnDescriptors(i).KeyFlag) = "Y" Then
                        KeyColumnIndex = i
                    End If
                    REM  ********************************************

                    REM  FIND AND SAVE SEQUENCE COLUMN INDEX HERE, IF ANY 
                    REM  ********************************************
                    If UCase(Me.ColumnDescriptors(i).SequenceFlag) = "Y" Then
                        SeqColumnIndex = i
                    End If

                    REM  INCREMENT INDEX
                    i += 1
                Next
            Catch ex As Exception

            End Try

            REM  Loop through data records.
            Dim tmpArr() As String
            Try
                ' The loop starts at 1 because element 0 holds the header and descriptors, not
                ' data.
                For b = 1 To theStringArray.Length - 1
                    ReDim tmpArr(0)
                    tmpArr(0) = theStringArray(b)

                    REM  Split Records
                    Dim DataRecords() As String = SplitRecords(tmpArr, Me.Header.RecordLength)

                    REM  Loop through the array.
                    REM  Redim the array.
                    For Each strRecord As String In DataRecords
                        ReDim Preserve Me.DataRecords(j)
                        REM  Assign the size of the structure - Needed before Fromstring is called
                        QUICKPEEK_DATARECORD.Size = Me.Header.RecordLength
                        Me.DataRecords(j) = QUICKPEEK_DATARECORD.FromString(strRecord)

                        REM  INCREMENT INDEX
                        j += 1
                    Next
                Next
            Catch ex As Exception

            End Try

            REM  Loop through the filled COLUMN DESCRIPTOR and DETAIL RECORDS and populate a 2D arary.
            REM  Populate the 2D array with the elements to use.
            i = 0
            j = 0

            ' In merge mode, data records whose key column matches after trimming become one grid
            ' row. Each other column gets the new value appended after a CRLF. For example, two
            ' records keyed "A" with "x" and "y" in the same column give one row holding "x",
            ' CRLF, "y".
            Dim blnMerge As Boolean = (UCase(Me.Header.OutputType) = "M")
            Dim arrWork(,) As String = Nothing
            Dim rowWork As Integer = 0

            Dim tmp2DWorkArray(,) As String = Nothing
            If blnMerge Then
                ' The merge work array is sized for the worst case of one row per data record.
                ' Unused trailing rows stay Nothing and are dropped by the copy at the end.
                ReDim tmp2DWorkArray(UBound(Me.DataRecords), Me.ColumnDescriptors.Length - 1)
            End If

            Try

                If Not blnMerge Then
                    ' In non-merge mode the grid has exactly one row per data record and one
                    ' column per descriptor.
                    ReDim Preserve Me.mTwoDArrayOfRecords(UBound(Me.DataRecords), Me.ColumnDescriptors.Length - 1)
                Else
                    ' arrWork is a single scratch row, overwritten for each data record before it
                    ' is merged.
                    ReDim arrWork(0, Me.ColumnDescriptors.Length - 1)
                End If
                REM  Loop through the detail array and place elements in two dim array.
                Dim Record As QUICKPEEK_DATARECORD
                Dim cd As QUICKPEEK_COLUMN_DESCRIPTOR
                For Each Record In Me.DataRecords
                    For Each cd In Me.ColumnDescriptors

                        If blnMerge Then
                            ' ColumnStart is 1-based within ActualData, which already excludes the
                            ' indicator character. For example, start 5 and length 3 read
                            ' ActualData characters 5 to 7, which are characters 6 to 8 of the raw
                            ' record.
                            arrWork(0, i) = Record.ActualData.Substring(cd.ColumnStart - 1, cd.ColumnLength)
                        Else
                            Me.mTwoDArrayOfRecords(j, i) = Record.ActualData.Substring(cd.ColumnStart - 1, cd.ColumnLength)
                        End If
                        i += 1
                    Next

                    REM  end of one DATA record
                    If blnMerge Then
                        rowWork = GetRowForKeyEntry(tmp2DWorkArray, KeyColumnIndex, arrWork(0, KeyColumnIndex))
                        If rowWork < 0 Then
                            For k = 0 To UBound(arrWork, 2)
                                tmp2DWorkArray(j, k) = arrWork(0, k)
                            Next
                            REM  Increment only if this is a new entry
                            j += 1
                        Else
                            REM  Assume Key entries have been done!
                            For k = 0 To UBound(arrWork, 2)
                                If k <> KeyColumnIndex Then
                                    ' The key column is skipped, so it keeps the value from the
                                    ' first record with that key.
                                    tmp2DWorkArray(rowWork, k) = tmp2DWorkArray(rowWork, k) & vbCrLf & arrWork(0, k)
                                End If
                            Next
                        End If
                    Else
                        j += 1
                    End If
                    ' i is the column index within the current record, so it restarts at 0 for
                    ' every record.
                    i = 0

                Next

            Catch ex As Exception

            End Try

            REM  We need to copy the merge array to the final.
            If blnMerge Then
                ' Here j counts distinct keys, not data records, because it grows only when a new
                ' key row is added.
                Dim tempArraySize As Integer = j - 1
                ReDim mTwoDArrayOfRecords(tempArraySize, Me.ColumnDescriptors.Length - 1)
                ' Array.Copy treats a two-dimensional array as one row-major run, so copying j
                ' times the column count takes exactly the first j rows. For example, 3 distinct
                ' keys and 4 columns copy 12 elements, which are rows 0 to 2.
                System.Array.Copy(tmp2DWorkArray, 0, mTwoDArrayOfRecords, 0, j * Me.ColumnDescriptors.Length)
            End If

            Return Me

        End Function

        ''' <summary>
        ''' This returns the first row whose trimmed key matches, or -1 when there is no match or
        ''' the array is Nothing.
        ''' </summary>
        Private Shared Function GetRowForKeyEntry(ByVal the2DArray(,) As String, ByVal keyColIdx As Integer, ByVal keyColEntry As String) As Integer
            GetRowForKeyEntry = -1
            If the2DArray Is Nothing Then Exit Function

            ' LBound and UBound without a dimension argument read the first dimension, which is
            ' the rows.
            For i As Integer = LBound(the2DArray) To UBound(the2DArray)
                ' Rows not yet filled hold Nothing in the key column and are skipped, so an empty
                ' key cannot match them.
                If the2DArray(i, keyColIdx) IsNot Nothing AndAlso Trim(the2DArray(i, keyColIdx)) = Trim(keyColEntry) Then
                    Return i
                End If
            Next

            Return -1

        End Function

    End Structure

#End Region

End Class
