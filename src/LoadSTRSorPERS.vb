' Drives a server-side STRS or PERS file load through four socket requests that SubmitJob issues
' in a fixed order: a file check, a check for files already logged (followed by a confirmation
' dialog), the job submit, and a job-log write. Each request attaches one reply handler plus the
' shared HandleTimeout and HandleError handlers to _SCB. It then sends a command through the
' socket proxy and pumps messages until a busy flag is cleared. The SubmitParms value in
' _CheckPayrollFileParms builds every request body, and the reply handlers write their results
' back into it and into the private flags. FileParms must be set before SubmitJob runs.
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.NetacumUtilities
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.RETSYS

''' <summary>
''' Keeps the state of one load run at a time, because every request and reply shares the same
''' fields, and the reply handlers tell their replies apart only by command and option codes.
''' </summary>
Public Class LoadSTRSorPERS
    ''' <summary>
    ''' Raised by ProcessSubmit on every path that clears _IsSubmitting, and also by
    ''' ProcessCheckLoggedFiles after a log-check reply.
    ''' </summary>
    Public Event NotifySubmitDone()
    Public Event RemoveFileFromList(ByVal FileID As String)

#Region "Variables and Constants now declared as Properties"

    ''' <summary>
    ''' Set to True only by ProcessCheck, and only when the server's check reply passes. SubmitJob
    ''' resets it to False first and also clears it when the user removes every file.
    ''' </summary>
    Private _FilesOK As Boolean = False
    Private _LoggingOK As Boolean = False
    ''' <summary>
    ''' Like _IsCheckingLog, _IsChecking and _IsSubmitting, this is a busy flag: a wait loop spins
    ''' while it is True. Only its own reply handler, HandleTimeout or HandleError clears it.
    ''' </summary>
    Private _IsLogging As Boolean = False
    Private _LoggingErrorInfo As String = ""
    'get log information - checks log file for a specific process
    Private _IsCheckingLog As Boolean = False
    Private _CheckLogFilesFound As Boolean = False
    ''' <summary>
    ''' Parsed log entries from the last log check. The verify dialog receives this same array, and
    ''' its indexes line up with the dialog's results.
    ''' </summary>
    Private _CheckLogFilesLogged As LoggedFiles()
    'declare a form variable
    Private WithEvents _frmPERSorSTRSLoadVerifyFiles As frmPERSorSTRSLoadVerifyFiles

    ' submit
    Private _CheckPayrollFileParms As SubmitParms
    Private _LoadSTRSorPERSData As M_TRANS_CTL
    Private _IsChecking As Boolean = False
    Private _IsSubmitting As Boolean = False
    ''' <summary>
    ''' True only after a submit reply with status "03". SubmitJob writes the job log only in that
    ''' case.
    ''' </summary>
    Private _SubmitOK As Boolean = False

#End Region

    Private Sub _frmPERSorSTRSLoadVerifyFiles__Cancelled() Handles _frmPERSorSTRSLoadVerifyFiles._Cancelled
        'nothing to do
    End Sub

    ''' <summary>
    ''' Copies the dialog's results back by index. A False OKtoLoad at index i clears the entry at
    ''' i; a True result leaves the existing value unchanged. Entries with a blank name are skipped.
    ''' </summary>
    Private Sub _frmPERSorSTRSLoadVerifyFiles__ResultsReturned(ByVal LoggedFiles() As LoadSTRSorPERS.LoggedFiles) Handles _frmPERSorSTRSLoadVerifyFiles._ResultsReturned
        For i As Integer = 0 To LoggedFiles.Length - 1
            If LoggedFiles(i).Filename <> "" Then
                If Not LoggedFiles(i).OKtoLoad Then
                    _CheckLogFilesLogged(i).OKtoLoad = LoggedFiles(i).OKtoLoad
                End If
            End If
        Next
    End Sub

#Region "Properties"
    ''' <summary>
    ''' SubmitParms is a Structure, so Get returns a copy. Assign a fully configured value through
    ''' Set. The copy still shares the same FileList array.
    ''' </summary>
    Public Property FileParms() As SubmitParms
        Get
            FileParms = _CheckPayrollFileParms
        End Get
        Set(ByVal Value As SubmitParms)
            _CheckPayrollFileParms = Value
        End Set
    End Property

    Protected Friend ReadOnly Property FilesOK() As Boolean
        Get
            FilesOK = _FilesOK
        End Get
    End Property

#End Region

#Region "Server interfaces"

    ' get expected files
    Protected Friend Sub SubmitJob(ByRef GetSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        ' Step 1 is the file check. _FilesOK starts False, so a reply that never reaches
        ' ProcessCheck's status "03" branch stops the run after the wait.
        _FilesOK = False

        ' Removing each handler before adding it keeps one subscription even after SubmitJob runs
        ' repeatedly. ResetRecords clears the records cached from the previous reply before
        ' ProcessCheck reads _SCB.Records.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        _IsChecking = True

        With GetSocket
            .TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            ' Command "07", option "02" carries the FileInfo layout: a count followed by 11
            ' characters per named file. ProcessCheck accepts only a reply with these same codes.
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "07", "02", "00", "N", _CheckPayrollFileParms.FileInfo))
        End With
        '  wait for response before returning to calling routine
        While _IsChecking
            ' Spins on the calling thread, pumping messages with DoEvents. The loop ends only when
            ' ProcessCheck, HandleTimeout or HandleError sets _IsChecking to False.
            Application.DoEvents()
        End While

        If _FilesOK Then
            Dim LogInfo As String = _CheckPayrollFileParms.LogInfo
            ' Step 2 is the log check. The dialog appears only when the server reports logged
            ' entries (status "03"). Otherwise the run goes straight to the submit.
            If CheckLoggedFiles(GetSocket) Then

                ' The dialog gets the live _CheckLogFilesLogged array, and its _ResultsReturned
                ' event updates OKtoLoad on those same entries before ShowDialog returns to this
                ' code.
                _frmPERSorSTRSLoadVerifyFiles = New frmPERSorSTRSLoadVerifyFiles(_CheckLogFilesLogged)
                _frmPERSorSTRSLoadVerifyFiles.ShowDialog()
                _frmPERSorSTRSLoadVerifyFiles.Dispose()

                'If the user checked any logged files as NOT LOADED, then remove them from the submittal file list.
                For loggedfilecount As Integer = 0 To _CheckLogFilesLogged.Length - 1
                    If _CheckLogFilesLogged(loggedfilecount).Filename <> "" Then
                        If Not _CheckLogFilesLogged(loggedfilecount).OKtoLoad Then
                            For filelistcount As Integer = 0 To _CheckPayrollFileParms.FileList.Length - 1
                                ' Names are compared after trimming and stripping a leading "PA"
                                ' on both sides, so a logged "PA001234" matches a list entry
                                ' "001234". The first match is blanked, which drops it from
                                ' FileCount, SubmitInfo and LogInfo.
                                If StripPA(Trim(_CheckLogFilesLogged(loggedfilecount).Filename)) = StripPA(Trim(_CheckPayrollFileParms.FileList(filelistcount).FileName)) Then
                                    _CheckPayrollFileParms.FileList(filelistcount).FileName = ""
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next

                'Check to make sure that there is at least one file left to load. 
                'If all files have been removed from the submittal list due to already been loaded, then throw out of the sub.
                If _CheckPayrollFileParms.FileCount = 0 Then
                    ' Every slot is now blank, so the run ends with no submit and no log write,
                    ' and FilesOK reports False.
                    _FilesOK = False
                    Exit Sub
                End If

            End If

            ' Step 3 is the submit. The handlers are rewired to ProcessSubmit, and _SubmitOK is
            ' reset so a timeout or error leaves it False.
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            _SCB.ResetRecords()
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

            _SubmitOK = False
            _IsSubmitting = True

            __LastJobTime = Now()
            With GetSocket
                .TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
                ' Command "02", option "01" carries the SubmitInfo layout. ProcessSubmit filters
                ' on the same pair.
                .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "02", "01", "00", "N", _CheckPayrollFileParms.SubmitInfo))
            End With
            ' wait for response before returning to calling routine
            While _IsSubmitting
                Application.DoEvents()
            End While

            'now check if the job completed
            CheckJobComplete()
            'If the job Log fails to update, the user will have chance to manually update while still in the Job.
            If _SubmitOK Then LogJob(GetSocket)
        End If
    End Sub

    'log that the job has been submitted
    Protected Friend Function LogJob(ByRef GetSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy) As Boolean

        ' The same handler rewiring pattern as the other requests, pointed at ProcessLogJob.
        ' LogJob can also be called alone, outside SubmitJob.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        _IsLogging = True

        ' Both results are reset before sending. After a timeout, an error, or a status other than
        ' "03" or "04", LoggingOK is False and LoggingErrorInfo is empty.
        _LoggingOK = False
        _LoggingErrorInfo = ""

        With GetSocket
            .TaskInfo = New ServerTaskInfo("HR01", "HRCART", "GENERAL")
            ' Command "07", option "03" sends the LogInfo body: the retirement type, a count and
            ' the PA-prefixed names.
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "07", "03", "00", "N", _CheckPayrollFileParms.LogInfo))
        End With
        '  wait for response before returning to calling routine
        While _IsLogging
            Application.DoEvents()
        End While

        ' Reaches here only after ProcessLogJob, HandleTimeout or HandleError clears _IsLogging.
        Return _LoggingOK
    End Function

    ''' <summary>
    ''' Asks the server which of the current files are already logged. Returns True only for a reply
    ''' with status "03", and leaves the parsed entries in _CheckLogFilesLogged.
    ''' </summary>
    Protected Friend Function CheckLoggedFiles(ByRef GetSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy) As Boolean
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        _IsCheckingLog = True
        ' The ReDim leaves one default entry whose Filename is Nothing. In Visual Basic, Nothing
        ' <> "" is False, so the loops that skip blank names also skip this entry.
        _CheckLogFilesFound = False
        ' assume files are not logged
        ReDim _CheckLogFilesLogged(0)

        With GetSocket
            .TaskInfo = New ServerTaskInfo("HR01", "HRCART", "GENERAL")
            ' Command "07", option "04" reuses the LogInfo body, so the server looks up the same
            ' PA-prefixed names that LogJob would record.
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "07", "04", "00", "N", _CheckPayrollFileParms.LogInfo))
        End With

        ' wait for response before returning to calling routine
        While _IsCheckingLog
            Application.DoEvents()
        End While
        Return _CheckLogFilesFound

    End Function

#End Region

    ''' <summary>
    ''' Holds the result of the last LogJob call, so callers of SubmitJob can see whether the
    ''' automatic log write worked.
    ''' </summary>
    Protected Friend ReadOnly Property LoggingOK() As Boolean
        Get
            LoggingOK = _LoggingOK
        End Get
    End Property

    ''' <summary>
    ''' Holds the server's text from a status "04" log reply, and is empty otherwise.
    ''' </summary>
    Protected Friend ReadOnly Property LoggingErrorInfo() As String
        Get
            LoggingErrorInfo = _LoggingErrorInfo
        End Get
    End Property

#Region "Process Callbacks and Timeout"

    ''' <summary>
    ''' Handles the reply to the file check. Other replies on the shared callback pass through
    ''' untouched, and their handler stays attached.
    ''' </summary>
    Protected Friend Sub ProcessCheck(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd <> "07" Then Exit Sub
        If MH.strOption <> "02" Then Exit Sub

        ' The handlers are detached only once the matching reply arrives, so each request gets at
        ' most one processing pass.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Dim strRecords() As String = _SCB.Records
        ' An empty cache ends the wait with _FilesOK still False from SubmitJob.
        If strRecords(LBound(strRecords)) Is Nothing Then
            CloseProgress()
            _IsChecking = False
            Exit Sub
        End If


        ' Any status other than "03" leaves _FilesOK False.
        Select Case MH.strStatus
            Case "03"
                Dim isOk As Boolean = False
                _FilesOK = True
                For i As Integer = 0 To 49
                    ' Record 0 holds 50 slots of 11 characters starting at offset 2: a
                    ' 10-character name and then a one-character flag. For example, i = 0 reads
                    ' the name at offsets 2–11 and the flag at 12; i = 1 reads the name at 13–22
                    ' and the flag at 23.
                    Dim offset As Integer = i * 11 + 2
                    ' The slot is read only when its flag character exists (offset + 10 < Length).
                    ' Slots past the end of a short record keep their current name.
                    If offset + 10 < strRecords(0).Length Then
                        ' Overwrites the parameter's slot with the server's 10-character name,
                        ' blanks included, so the later submit and log bodies use the server's
                        ' names.
                        _CheckPayrollFileParms.FileName(i) = strRecords(0).ToString.Substring(offset, 10)
                        If RTrim(strRecords(0).ToString.Substring(offset, 10)).Length > 0 Then
                            ' One name not flagged "Y" fails the whole check. A "Y" records that
                            ' at least one file passed.
                            If strRecords(0).ToString.Substring(offset + 10, 1) = "Y" Then
                                isOk = True
                            Else
                                _FilesOK = False
                            End If
                        End If
                    End If
                Next i
                ' A reply with no named slots at all also fails, even though no slot was flagged
                ' bad.
                If Not isOk Then
                    _FilesOK = False
                End If
        End Select
        ' Cleared on every status, which ends SubmitJob's first wait loop.
        _IsChecking = False

    End Sub

    ''' <summary>
    ''' Handles the submit reply. It reports the job number or failure in a message box, stores the
    ''' job details, and fills the job script form with the returned records.
    ''' </summary>
    Protected Friend Sub ProcessSubmit(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim lngRecSize As Integer
        Dim strTempRecords() As String

        If MH.strCmd <> "02" Then Exit Sub
        If MH.strOption <> "01" Then Exit Sub

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Dim strRecords() As String = _SCB.Records
        ' With no cached records, the user is told and the wait ends. _SubmitOK stays False, so no
        ' log write follows.
        If strRecords(LBound(strRecords)) Is Nothing Then
            MsgBox("Error launching job")
            CloseProgress()
            _IsSubmitting = False
            RaiseEvent NotifySubmitDone()
            Exit Sub
        End If


        ' The header's record size controls how SplitRecords cuts the cached records. A
        ' non-numeric size makes CInt throw.
        lngRecSize = CInt(MH.strRec_Size)
        strTempRecords = SplitRecords(strRecords, lngRecSize)
        If strTempRecords Is Nothing Then strTempRecords = New String() {}
        If __MPE Then
        End If

        ' Only status "03" counts as launched. strInfo then holds the job number, which is trimmed
        ' before storing.
        If MH.strStatus <> "03" Then
            MsgBox("Error launching job")
        Else
            MsgBox("Job Number:" & strInfo)
            _SubmitOK = True
            __LastJobNumber = Trim(strInfo)
            __LastStreamFile = _CheckPayrollFileParms.StreamFile
            '5/2/2007 display the job processing info on the form
            JobScriptForm.RichText = ""
            ' The capacity allows each record plus a two-character line ending. For example, 5
            ' records of size 80 reserve (80 + 2) × 5 = 410 characters.
            With New Text.StringBuilder(((lngRecSize + 2) * strTempRecords.Length))
                For i As Integer = 0 To UBound(strTempRecords, 1)
                    .AppendLine(strTempRecords(i))
                Next
                JobScriptForm.RichText = .ToString()
            End With
        End If

        _IsSubmitting = False
        RaiseEvent NotifySubmitDone()
    End Sub

    ''' <summary>
    ''' Handles the log-check reply by turning each returned record into a LoggedFiles entry.
    ''' </summary>
    Protected Friend Sub ProcessCheckLoggedFiles(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim lngRecSize As Integer
        Dim strTempRecords() As String
        Dim strUnstringedInfo As String

        If MH.strCmd <> "07" Then Exit Sub
        If MH.strOption <> "04" Then Exit Sub

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Dim strRecords() As String = _SCB.Records
        ' Unlike the other handlers, this one keeps going with empty records. Processing then
        ' depends on the status code alone.
        If strRecords(LBound(strRecords)) Is Nothing Then
            CloseProgress()
        End If

        lngRecSize = CInt(MH.strRec_Size)
        strUnstringedInfo = ""
        ' Status "03" means logged entries exist. The array is resized to one entry per split
        ' record, replacing the single default entry set by CheckLoggedFiles.
        If MH.strStatus = "03" Then
            ' files found OK
            strTempRecords = SplitRecords(strRecords, lngRecSize)
            If strTempRecords Is Nothing Then strTempRecords = New String() {}
            _CheckLogFilesFound = True
            ReDim _CheckLogFilesLogged(UBound(strTempRecords))
            ' FromString builds a new value from its argument and does not use this instance's
            ' fields, so one instance serves for every record.
            Dim loggedFile As New LoadSTRSorPERS.LoggedFiles
            For i As Integer = 0 To UBound(strTempRecords)
                _CheckLogFilesLogged(i) = loggedFile.FromString(strTempRecords(i))
            Next
        ElseIf MH.strStatus = "04" Then
            ' no files / empty log
            _CheckLogFilesFound = False
        End If
        ' Any status other than "03" or "04" also ends the wait, with _CheckLogFilesFound left
        ' False.
        _IsCheckingLog = False
        RaiseEvent NotifySubmitDone()

    End Sub

    ''' <summary>
    ''' Handles the log-write reply: "03" means success and "04" means a refusal carrying error
    ''' text.
    ''' </summary>
    Protected Friend Sub ProcessLogJob(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd <> "07" Then Exit Sub
        If MH.strOption <> "03" Then Exit Sub

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        If MH.strStatus = "03" Then
            _LoggingOK = True
        ElseIf MH.strStatus = "04" Then
            _LoggingErrorInfo = strInfo
        End If

        _IsLogging = False

    End Sub

#End Region

    'Start Standard code
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        ' records can be of length ServerRecordSize
        ' or they can be of different length returned from job monitor - split these long records
        Dim I As Integer = 0
        ' L must be positive. A zero L makes the integer division throw DivideByZeroException.
        Dim J As Integer
        Dim B() As String = Nothing

        ' A Nothing input gives a one-element array whose only element is Nothing, not an empty
        ' array.
        If A Is Nothing Then
            ReDim B(0)
        Else
            For N As Integer = LBound(A) To UBound(A)
                Dim POS As Integer = 1
                ' The piece count is rounded up. A length of 270 with L = 100 gives 3 pieces, the
                ' last one 70 characters long. A length of 250 gives 3, the last one 50 long.
                J = (A(N).Length + L - 1) \ L
                For T As Integer = 0 To J - 1
                    I = I + 1
                    ReDim Preserve B(I - 1)
                    ' Mid is 1-based and clips at the end of the string, so POS advances 1, L + 1,
                    ' 2L + 1, and so on, and the final piece is shorter. An empty record produces
                    ' no pieces. If every record is empty, B stays Nothing, which is why callers
                    ' swap in an empty array.
                    Dim TestStr As String = Mid(A(N), POS, L)
                    B(I - 1) = Mid(A(N), POS, L)
                    POS = POS + L
                Next T
            Next
        End If
        SplitRecords = B
    End Function

#Region "Timouts and Errors"

    '25APR2006 strip PA from filenames if supplied by user
    Private Function StripPA(ByVal fname As String) As String
        'strip PA off if already there. they key it, but it's a comma-delim file, so we add it on the server end.
        If fname.ToUpper.StartsWith("PA") Then
            ' The prefix test ignores case, so "pa0001" becomes "0001". LogInfo's own prefix test
            ' is case-sensitive.
            Return fname.Substring(2)
        Else
            Return fname
        End If
    End Function

    ''' <summary>
    ''' It is unknown which request is pending, so all four reply handlers are detached. Detaching a
    ''' handler that is not attached does nothing.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception
        End Try
        ' Clearing every busy flag ends whichever wait loop is running. The calling method then
        ' continues with the results fields still at their reset values.
        _IsSubmitting = False
        _IsChecking = False
        _IsCheckingLog = False
        _IsLogging = False
        _mainForm.DisplayStatus("Server timed out")

    End Sub

    ''' <summary>
    ''' Same cleanup as HandleTimeout, but it shows the server's error number and text.
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSubmitting = False
        _IsChecking = False
        _IsCheckingLog = False
        _IsLogging = False
        _mainForm.DisplayStatus("Error " & errnum.ToString() & " returned from server: " & errdesc)

    End Sub
#End Region


#Region "Structures"

    ''' <summary>
    ''' One file slot: a name and a one-character status that FileInfo sends after the name.
    ''' </summary>
    Public Structure CheckPayrollFile
        Dim FileName As String
        Dim Status As String
        ''' <summary>
        ''' A structure cannot have a parameterless Sub New, so a dummy argument is taken. The
        ''' default status is "N".
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            Me.FileName = ""
            Me.Status = "N"
        End Sub
    End Structure

    ''' <summary>
    ''' PERS takes the value 2. LogInfo writes the numeric value as its first character, and
    ''' SubmitInfo chooses its layout from it.
    ''' </summary>
    Enum eRetirementSystem As Integer
        STRS = 1
        PERS
    End Enum

    ''' <summary>
    ''' Holds the load parameters and the 50 file slots, and renders the fixed-width request bodies
    ''' for the check, submit and log commands.
    ''' </summary>
    Public Structure SubmitParms

        Private _District As String
        Private _Year As String
        Private _Site As String
        Private _StreamFile As String

        Private _ReportPeriodYear As String
        Private _ReportPeriodMonth As String

        Private _EarningsDateFrom As String
        Private _EarningsDateTo As String
        Private _ArrearsDateFrom As String
        Private _ArrearsDateTo As String

        Private _EarningsMonth As String
        Private _EarningsYear As String
        Private _ArrearsMonth As String
        Private _ArrearsYear As String
        Private _MTCStatus As String

        Public Property District() As String
            Get
                District = _District
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property
        Public Property Year() As String
            Get
                Year = _Year
            End Get
            Set(ByVal Value As String)
                _Year = Value
            End Set
        End Property
        Public Property Site() As String
            Get
                Site = _Site
            End Get
            Set(ByVal Value As String)
                _Site = Value
            End Set
        End Property
        Public Property StreamFile() As String
            Get
                StreamFile = _StreamFile
            End Get
            Set(ByVal Value As String)
                _StreamFile = Value
            End Set
        End Property

        Public Property ReportPeriodYear() As String
            Get
                ReportPeriodYear = _ReportPeriodYear
            End Get
            Set(ByVal Value As String)
                _ReportPeriodYear = Value
            End Set
        End Property
        Public Property ReportPeriodMonth() As String
            Get
                ReportPeriodMonth = _ReportPeriodMonth
            End Get
            Set(ByVal Value As String)
                _ReportPeriodMonth = Value
            End Set
        End Property

        Public Property EarningsDateFrom() As String
            Get
                EarningsDateFrom = _EarningsDateFrom
            End Get
            Set(ByVal Value As String)
                _EarningsDateFrom = Value
            End Set
        End Property
        Public Property EarningsDateTo() As String
            Get
                EarningsDateTo = _EarningsDateTo
            End Get
            Set(ByVal Value As String)
                _EarningsDateTo = Value
            End Set
        End Property
        Public Property ArrearsDateFrom() As String
            Get
                ArrearsDateFrom = _ArrearsDateFrom
            End Get
            Set(ByVal Value As String)
                _ArrearsDateFrom = Value
            End Set
        End Property
        Public Property ArrearsDateTo() As String
            Get
                ArrearsDateTo = _ArrearsDateTo
            End Get
            Set(ByVal Value As String)
                _ArrearsDateTo = Value
            End Set
        End Property

        Public Property EarningsMonth() As String
            Get
                EarningsMonth = _EarningsMonth
            End Get
            Set(ByVal Value As String)
                _EarningsMonth = Value
            End Set
        End Property
        Public Property EarningsYear() As String
            Get
                EarningsYear = _EarningsYear
            End Get
            Set(ByVal Value As String)
                _EarningsYear = Value
            End Set
        End Property
        Public Property ArrearsMonth() As String
            Get
                ArrearsMonth = _ArrearsMonth
            End Get
            Set(ByVal Value As String)
                _ArrearsMonth = Value
            End Set
        End Property
        Public Property ArrearsYear() As String
            Get
                ArrearsYear = _ArrearsYear
            End Get
            Set(ByVal Value As String)
                _ArrearsYear = Value
            End Set
        End Property
        Public Property MTCStatus() As String
            Get
                MTCStatus = _MTCStatus
            End Get
            Set(ByVal Value As String)
                _MTCStatus = Value
            End Set
        End Property

        Public RetirementType As eRetirementSystem
        ''' <summary>
        ''' Nothing until New(dummy) runs. A default-initialised SubmitParms makes FileName,
        ''' FileCount and the body properties throw NullReferenceException.
        ''' </summary>
        Public FileList() As CheckPayrollFile

        ''' <summary>
        ''' A structure cannot declare a parameterless Sub New, so a parameter is taken and not used.
        ''' Makes the 50 file slots (blank name, status "N") that FileName, FileCount and the check
        ''' reply index.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            ReDim FileList(49)
            For i As Integer = 0 To 49
                FileList(i) = New CheckPayrollFile(dummy)
            Next
        End Sub

        ''' <summary>
        ''' Default indexer over the slots. Valid items are 0 through 49, and any other index throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public Property FileName(ByVal item As Integer) As String
            Get
                FileName = FileList(item).FileName
            End Get
            Set(ByVal Value As String)
                FileList(item).FileName = Value
            End Set
        End Property

        ''' <summary>
        ''' The STRS load form's name for the file slots: the same values as FileName.
        ''' </summary>
        Public Property POST_DATE_AMT_STRING(ByVal item As Integer) As String
            Get
                POST_DATE_AMT_STRING = FileName(item)
            End Get
            Set(ByVal Value As String)
                FileName(item) = Value
            End Set
        End Property

        Public Property FileStatus(ByVal item As Integer) As String
            Get
                FileStatus = FileList(item).Status
            End Get
            Set(ByVal Value As String)
                FileList(item).Status = Value
            End Set
        End Property

        ''' <summary>
        ''' Counts non-blank slots after trimming. SubmitJob uses a count of 0 to abandon the run.
        ''' </summary>
        Public Function FileCount() As Integer
            FileCount = 0
            For i As Integer = 0 To 49
                If Trim(FileName(i)).Length > 0 Then
                    FileCount = FileCount + 1
                End If
            Next
        End Function

        ''' <summary>
        ''' Builds the submit body: a 73-character header, then the files. For STRS the header is 3
        ''' + 4 + 4 + 30 + 2 + 2 + 4 × 6 + 2 + 1 + 1. For PERS it is 3 + 4 + 4 + 30 + 2 + 2 + 4 × 2
        ''' + 18 + 1 + 1.
        ''' </summary>
        Public ReadOnly Property SubmitInfo() As String
            Get
                ' Any server data type other than "QDBI" selects the 6-character file layout.
                Dim BioGen As Boolean = Not EntryPoint._MySocketProxy.ServerDataType = "QDBI"
                Dim info As New Text.StringBuilder()

                If RetirementType = eRetirementSystem.STRS Then
                    Try
                        ' PadLeft only pads and never cuts, so a district of more than 3
                        ' characters makes the whole body longer. A field that is Nothing throws
                        ' here, and the empty Catch then returns only the text built so far.
                        info.Append(_District.PadLeft(3, "0"c))
                        info.Append(_Year.PadLeft(4, "0"c))
                        info.Append(_Site.PadLeft(4, "0"c))
                        info.Append(_StreamFile.PadRight(30))
                        ' Right keeps the last characters: "7" becomes "07" and "2024" becomes
                        ' "24". With "000000" the same rule gives six-character date fields.
                        info.Append(Right("00" & _ReportPeriodYear, 2))
                        info.Append(Right("00" & _ReportPeriodMonth, 2))
                        info.Append(Right("000000" & _EarningsDateFrom, 6))
                        info.Append(Right("000000" & _EarningsDateTo, 6))
                        info.Append(Right("000000" & _ArrearsDateFrom, 6))
                        info.Append(Right("000000" & _ArrearsDateTo, 6))
                        info.Append("  ")
                        info.Append(_MTCStatus.PadRight(1))
                        info.Append("Y")
                        Dim intFileCount As Integer = 0
                        For i As Integer = 0 To 49
                            If Trim(FileName(i)).Length > 0 Then
                                intFileCount = intFileCount + 1
                            End If
                        Next
                        For i As Integer = 0 To 49
                            If Trim(FileName(i)).Length > 0 Then
                                ' In the 6-character layout every one of the 50 slots takes 6
                                ' characters, with "NULL  " for a blank slot, so the list is
                                ' always 300 characters long. In the 10-character layout only
                                ' named slots are written.
                                If BioGen Then
                                    info.Append(Left(FileName(i).ToString.PadRight(6), 6))
                                Else
                                    info.Append(Left(FileName(i).ToString.PadRight(10), 10))
                                End If
                            Else
                                If BioGen Then
                                    info.Append("NULL  ")
                                End If
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        info.Append(_District.PadLeft(3, "0"c))
                        info.Append(_Year.PadLeft(4, "0"c))
                        info.Append(_Site.PadLeft(4, "0"c))
                        info.Append(_StreamFile.PadRight(30))
                        info.Append(Right("00" & _ReportPeriodYear, 2))
                        info.Append(Right("00" & _ReportPeriodMonth, 2))
                        ' The PERS layout sends months and years as two digits each where STRS
                        ' sends four six-character dates. The 18 spaces keep the flag characters
                        ' at the same offsets as in the STRS layout.
                        info.Append(Right("00" & _EarningsMonth, 2))
                        info.Append(Right("00" & _EarningsYear, 2))
                        info.Append(Right("00" & _ArrearsMonth, 2))
                        info.Append(Right("00" & _ArrearsYear, 2))
                        info.Append(Space(18))
                        info.Append(_MTCStatus.PadRight(1))
                        info.Append("Y")
                        Dim intFileCount As Integer = 0
                        For i As Integer = 0 To 49
                            If Trim(FileName(i)).Length > 0 Then
                                intFileCount = intFileCount + 1
                            End If
                        Next
                        For i As Integer = 0 To 49
                            If Trim(FileName(i)).Length > 0 Then
                                If BioGen Then
                                    info.Append(Left(FileName(i).ToString.PadRight(6), 6))
                                Else
                                    info.Append(Left(FileName(i).ToString.PadRight(10), 10))
                                End If
                            Else
                                If BioGen Then
                                    info.Append("NULL  ")
                                End If
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If

                Return info.ToString

            End Get
        End Property

        ''' <summary>
        ''' Builds the file-check body: a two-digit count, then 11 characters (name and status) for
        ''' each named slot, space-padded to 572 characters.
        ''' </summary>
        Public ReadOnly Property FileInfo() As String
            Get
                Dim info As New Text.StringBuilder()
                Dim intFileCount As Integer = 0
                For i As Integer = 0 To 49
                    If Trim(FileName(i)).Length > 0 Then
                        intFileCount = intFileCount + 1
                    End If
                Next
                ' For example, three named slots format as "03", and Right keeps at most two
                ' digits.
                info.Append(Right("00" & String.Format("{0:00}", intFileCount), 2))

                For i As Integer = 0 To 49
                    If Trim(FileName(i)).Length > 0 Then
                        ' PadRight does not cut, so a name longer than 10 characters shifts every
                        ' later field.
                        info.Append(FileName(i).ToString.PadRight(10))
                        info.Append(FileStatus(i).ToString.PadRight(1))
                    End If
                Next
                ' With 50 ten-character names the content is 2 + 550 = 552 characters, so padding
                ' always fills out to 572. A shorter list is filled with spaces.
                Return info.ToString.PadRight(572)
            End Get
        End Property


        ''' <summary>
        ''' Builds the log body used by both the log check and the log write: a one-digit retirement
        ''' type, a two-digit count, then 10 characters per named file.
        ''' </summary>
        Public ReadOnly Property LogInfo() As String
            Get
                Dim info As New Text.StringBuilder()
                Dim intFileCount As Integer = 0
                Dim logelement As String = ""
                For i As Integer = 0 To 49
                    If Trim(FileName(i)).Length > 0 Then
                        intFileCount = intFileCount + 1
                    End If
                Next
                info.Append(CInt(RetirementType))
                info.Append(Right("00" & String.Format("{0:00}", intFileCount), 2))
                For i As Integer = 0 To 49
                    If Trim(FileName(i)).Length > 0 Then
                        logelement = Trim(FileName(i))
                        ' Adds the prefix that StripPA removes. For example, PERS with one file
                        ' "1234" gives "2", then "01", then "PA1234" padded to 10.
                        If Not logelement.StartsWith("PA") Then
                            logelement = "PA" & logelement
                        End If
                        info.Append(logelement.PadRight(10))
                    End If
                Next
                ' A full list is 3 + 50 × 10 = 503 characters, and shorter lists are space-padded
                ' to that length.
                Return info.ToString.PadRight(503)
            End Get
        End Property

    End Structure

    ''' <summary>
    ''' One row of the server's log list, held in a 73-character fixed layout. FromString and
    ''' AsString use the same column widths.
    ''' </summary>
    Public Structure LoggedFiles
        Private _Filename As String
        Private _Process As String
        Private _AuditID As String
        Private _AuditDate As Date
        Private _AuditTime As String
        Private _rfu As String
        ''' <summary>
        ''' FromString never sets this, so parsed entries start False until the verify dialog's
        ''' results set it.
        ''' </summary>
        Private _OKtoLoad As Boolean
        Public Property OKtoLoad() As Boolean
            Get
                Return _OKtoLoad
            End Get
            Set(ByVal value As Boolean)
                _OKtoLoad = value
            End Set
        End Property
        Public Property Filename() As String
            Get
                Return Me._Filename
            End Get
            Set(ByVal value As String)
                Me._Filename = value
            End Set
        End Property
        Public Property Process() As String
            Get
                Return Me._Process
            End Get
            Set(ByVal value As String)
                Me._Process = value
            End Set
        End Property
        Public Property AuditID() As String
            Get
                Return Me._AuditID
            End Get
            Set(ByVal value As String)
                Me._AuditID = value
            End Set
        End Property
        Public Property AuditDate() As Date
            Get
                Return Me._AuditDate
            End Get
            Set(ByVal value As Date)
                Me._AuditDate = value
            End Set
        End Property
        Public Property AuditTime() As String
            Get
                Return Me._AuditTime
            End Get
            Set(ByVal value As String)
                Me._AuditTime = value
            End Set
        End Property
        Public Property rfu() As String
            Get
                Return Me._rfu
            End Get
            Set(ByVal value As String)
                Me._rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Reads columns 1–10 (name), 11–30 (process), 31–38 (audit ID), 39–48 (date), 49–53 (time)
        ''' and 54–73 (rfu), trimming each. Mid returns a shorter or empty piece for short input
        ''' instead of throwing.
        ''' </summary>
        Public Function FromString(ByVal value As String) As LoggedFiles

            Dim LoggedPayFile As New LoggedFiles
            Try
                LoggedPayFile.Filename = Trim(Mid(value, 1, 10))
                LoggedPayFile.Process = Trim(Mid(value, 11, 20))
                LoggedPayFile.AuditID = Trim(Mid(value, 31, 8))
                If Trim(Mid(value, 39, 10)) <> "" Then
                    ' The date is parsed only when columns 39–48 have the nn/nn/nnnn shape.
                    ' Otherwise AuditDate keeps the Date default, and a CDate failure is swallowed
                    ' with the fields read so far kept.
                    If _
                       IsNumeric(Trim(Mid(value, 39, 2))) AndAlso _
                       (Mid(value, 41, 1) = "/") AndAlso _
                       (IsNumeric(Trim(Mid(value, 42, 2)))) AndAlso _
                       (Mid(value, 44, 1) = "/") AndAlso _
                       (IsNumeric(Trim(Mid(value, 45, 4)))) Then
                        LoggedPayFile.AuditDate = CDate(Trim(Mid(value, 39, 10)))
                    End If
                End If
                LoggedPayFile.AuditTime = Trim(Mid(value, 49, 5))
                LoggedPayFile.rfu = Trim(Mid(value, 54, 20))
            Catch ex As Exception
            End Try
            Return LoggedPayFile
        End Function
        ''' <summary>
        ''' Writes the same columns FromString reads, in the same order. The builder is sized for
        ''' the 73 characters.
        ''' </summary>
        Public Function AsString() As String
            Dim msg As New System.Text.StringBuilder(73)
            With msg
                .Append(GetFixedLengthString(Filename, 10, " "c, True))
                .Append(GetFixedLengthString(Process, 20, " "c, True))
                .Append(GetFixedLengthString(AuditID, 8, " "c, True))
                ' An unset date becomes 10 spaces, so the time and rfu columns keep their offsets.
                If modGlobal.isZeroDate(AuditDate) Then
                    .Append(Space(10))
                Else
                    .Append(Format(AuditDate, "MM/dd/yyyy"))
                End If
                .Append(GetFixedLengthString(AuditTime, 5, " "c, True))
                .Append(GetFixedLengthString(rfu, 20, " "c, True))
            End With
            Return msg.ToString()
        End Function

    End Structure

    ''' <summary>
    ''' Holds one M_TRANS_CTL record in a field named after this class.
    ''' </summary>
    Public Structure LoadSTRSorPERSData
        Dim LoadSTRSorPERS As M_TRANS_CTL
    End Structure
    ' STANDARD CODE
#End Region


End Class
