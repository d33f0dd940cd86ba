' Builds a fixed-layout parameter string for a report stream job, sends it to a server task
' through a socket proxy, and blocks by pumping the UI message loop until a reply arrives.
' SubmitJob attaches three handlers to _SCB (receive, timeout, error) and then waits while
' _IsSubmitting is true. Whichever handler fires first detaches the handlers and clears the flag.
' ProcessSubmit also records the job number, shows the returned script and raises
' NotifySubmitDone. SubmitJob then writes a job history entry. FileParms must be assigned before
' SubmitJob, because SubmitInfo calls ToString on its District, Year, Site and StreamFile fields.
Imports System.Text
Imports QSSSystem

Public Class PrelistFinalSTRSorPERS
    Public Enum eRetirementSystem
        STRS = 1
        PERS = 2
    End Enum

    Public Delegate Sub NotifySubmitDoneEventHandler(ByVal SubmitSucceeded As Boolean, ByVal msg As String)
    Public Event NotifySubmitDone As NotifySubmitDoneEventHandler

    Public Structure PrelistFinalSTRSorPERSData
        Public PrelistFinalSTRSorPERS As QSSSystem.Databases.RETSYS.M_TRANS_CTL
    End Structure

    'for submit process in non-cms modules
    Public Structure SubmitParms
        Private _District As String
        Private _Year As String
        Private _Site As String
        Private _StreamFile As String
        Private _ReportDistrict As String
        Private _AllDistFlag As String
        Private _ReportPeriodYear As String
        Private _ReportPeriodMonth As String
        Private _CutoffDate As String
        Private _InterimFileVersion As String

        ''' <summary>
        ''' Trim accepts Nothing, so an unset version still yields a value. It is upper-cased and
        ''' passed with a length of 1 and a space pad character.
        ''' </summary>
        Public Property InterimFileVersion() As String
            Get
                'interim file version is optional
                Return QSSNetBase.CoreRoutines.GetFixedLengthString(Trim(_InterimFileVersion).ToUpper, 1, " "c, True)
            End Get
            Set(ByVal Value As String)
                _InterimFileVersion = Value
            End Set
        End Property

        Public Property District() As String
            Get
                Return _District
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property

        Public Property Year() As String
            Get
                Return _Year
            End Get
            Set(ByVal Value As String)
                _Year = Value
            End Set
        End Property

        Public Property Site() As String
            Get
                Return _Site
            End Get
            Set(ByVal Value As String)
                _Site = Value
            End Set
        End Property

        Public Property StreamFile() As String
            Get
                Return _StreamFile
            End Get
            Set(ByVal Value As String)
                _StreamFile = Value
            End Set
        End Property

        Public Property AllDistFlag() As String
            Get
                Return _AllDistFlag
            End Get
            Set(ByVal Value As String)
                _AllDistFlag = Value
            End Set
        End Property

        Public Property ReportPeriodYear() As String
            Get
                Return _ReportPeriodYear
            End Get
            Set(ByVal Value As String)
                _ReportPeriodYear = Value
            End Set
        End Property

        Public Property ReportPeriodMonth() As String
            Get
                Return _ReportPeriodMonth
            End Get
            Set(ByVal Value As String)
                _ReportPeriodMonth = Value
            End Set
        End Property

        Public Property ReportDistrict() As String
            Get
                Return _ReportDistrict
            End Get
            Set(ByVal Value As String)
                _ReportDistrict = Value
            End Set
        End Property

        Public Property CutoffDate() As String
            Get
                Return _CutoffDate
            End Get
            Set(ByVal Value As String)
                _CutoffDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The common prefix is District left-padded to 3 with zeros, Year to 4 and Site to 4, then
        ''' StreamFile right-padded to 30. For example District "5" gives "005" and Site "12" gives
        ''' "0012". PadRight never truncates, so a stream name longer than 30 shifts every later
        ''' field.
        ''' </summary>
        Public ReadOnly Property SubmitInfo() As String
            Get
                Dim Sb As New StringBuilder
                Dim sFile As String

                Sb.Append(_District.ToString.PadLeft(3, "0"c))
                Sb.Append(_Year.ToString.PadLeft(4, "0"c))
                Sb.Append(_Site.ToString.PadLeft(4, "0"c))
                Sb.Append(_StreamFile.ToString.PadRight(30))

                ' Only the first eight characters of the stream name choose the tail. Names
                ' outside the six listed get just the prefix.
                sFile = Left(_StreamFile, 8)
                Select Case sFile
                    Case "rca310st", "rca320st"
                        ' Right("00" & x, 2) keeps the last two characters: "7" becomes "07" and
                        ' "123" becomes "23". An unset value concatenates as empty and gives "00".
                        Sb.Append(Right("00" & ReportPeriodYear, 2))
                        Sb.Append(Right("00" & ReportPeriodMonth, 2))
                    Case "rca311st", "rca321st" 'for 311, 321 and beyond, add the interim file version. It can be a space too.
                        Sb.Append(Right("00" & ReportPeriodYear, 2))
                        Sb.Append(Right("00" & _ReportPeriodMonth, 2))
                        Sb.Append(Me.InterimFileVersion)
                    Case "rca210st", "rca220st" 'rca210_stream, rca220_stream
                        Sb.Append(Right("00" & ReportPeriodYear, 2))
                        Sb.Append(Right("00" & ReportPeriodMonth, 2))
                        Sb.Append(Space(24))
                        ' Any flag other than "Y" sends the two-character ReportDistrict. "Y"
                        ' sends the last two characters of District instead.
                        If _AllDistFlag <> "Y" Then
                            Sb.Append(Right("00" & ReportDistrict, 2))
                        Else
                            Sb.Append(Right(_District.ToString, 2))
                        End If
                        Sb.Append(Space(1))

                        Sb.Append(_AllDistFlag)
                        ' The rca210/rca220 tail is 2+2+24+2+1 characters, then the flag, 148
                        ' spaces, 2 spaces and the cutoff date. Field positions depend on the flag
                        ' being exactly one character.
                        Sb.Append(Space(148))
                        Sb.Append(Space(2) & _CutoffDate)
                End Select

                Return Sb.ToString
            End Get
        End Property

        ''' <summary>
        ''' A SubmitParms created without the constructor below leaves this at 0, which matches
        ''' neither enum member.
        ''' </summary>
        Public RetirementType As eRetirementSystem
        ''' <summary>
        ''' The parameter is ignored. It exists only so callers can run this initialiser, since a
        ''' Visual Basic structure cannot declare a parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            RetirementType = eRetirementSystem.STRS
        End Sub
    End Structure


    Protected Friend Sub SubmitJob(ByRef GetSocket As QSSNetBase.QSSSocketProxy)

        _OK = False
        Dim dtTime As DateTime = Now()
        ' Records are cached so ProcessSubmit can read them from _SCB.Records. The reset stops a
        ' previous reply's records from mixing in.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        ' The flag is set before sending, so the wait loop below only ends once one of the three
        ' handlers clears it.
        _IsSubmitting = True



        ' Cleared so the history step can tell whether this submit produced a job number.
        _LastJobNumber = ""
        With GetSocket
            .TaskInfo = New QSSSystem.ConstantsAndStructures.QSSDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
            Try
                .SendCommand(New QSSSystem.ConstantsAndStructures.QSSDataStructures.ServerCommandInfo(GetSocket.TaskInfo, "02", "01", "00", "N", _myFileParms.SubmitInfo))
            Catch
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
                _IsSubmitting = False
                Throw
            End Try
        End With


        ' DoEvents lets the socket callbacks and the UI run. Nothing but a handler ends this loop.
        Do While _IsSubmitting
            Application.DoEvents()
        Loop

        ' The Split uses the whole ".!" sequence as its delimiter, so "rca310st.!x" is recorded as
        ' "rca310st". History failures are swallowed so they never fail the submit.
        If _LastJobNumber <> "" Then
            Try
                AddToJobHistory(_LastJobNumber, __LastLinkNodeText, Split(_myFileParms.StreamFile, ".!")(0), dtTime)
            Catch ex As Exception
            End Try
        Else
            Try
                AddToJobHistory("error", __LastLinkNodeText, Split(_myFileParms.StreamFile, ".!")(0), dtTime)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The timeout path detaches the handlers and clears the flag so SubmitJob stops waiting.
    ''' NotifySubmitDone is not raised here.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            If _IsSubmitting Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            End If
        Catch ex As Exception
        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception
        End Try

        _IsSubmitting = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' This mirrors HandleTimeout, but shows the server's error number and text. It also does not
    ''' raise NotifySubmitDone.
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)
        Try
            If _IsSubmitting Then
                Try
                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try

        Try
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        _IsSubmitting = False
        _mainForm.DisplayStatus("Error " & errnum.ToString & " returned from server: " & errdesc)
    End Sub


    Protected Friend Sub ProcessSubmit(ByVal sender As Object, ByRef MH As QSSNetBase.QSSSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As QSSNetBase.QSSSocketProxy.ServerRequestStatus)
        Dim I As Integer
        ' All three handlers are detached first, so a late timeout or error cannot also act on
        ' this submit.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Dim Recs() As String = _SCB.Records
        Dim Lines() As String

        ' At this point, we should be dealing with a 0-based array
        If Recs(LBound(Recs)) Is Nothing Then
            QSSSystem.QSSNetBase.QSSGlobal.CloseProgress()
            _IsSubmitting = False

            RaiseEvent NotifySubmitDone(False, Trim(strInfo))

            Return
        End If

        ' CInt throws if the header's record size is not numeric.
        Dim RecSize As Integer = CInt(MH.strRec_Size)


        Lines = SplitRecords(Recs, RecSize)
        ' SplitRecords returns Nothing when every record is empty, so an empty array keeps the
        ' loop below safe.
        If Lines Is Nothing Then Lines = New String() {}

        If __MPE Then
        End If

        ' Only status "03" counts as a launched job. On that path strInfo is taken as the job
        ' number.
        If MH.strStatus <> "03" Then
            MsgBox("Error launching job")
            RaiseEvent NotifySubmitDone(False, "Error launching job: " & Trim(strInfo))
        Else
            _LastJobNumber = strInfo.Trim()
            MsgBox("Job Number: " & _LastJobNumber)

            'script form
            JobScriptForm.RichText = ""
            ' The capacity estimate allows RecSize characters plus a line break for each line.
            Dim sb As New StringBuilder((RecSize + 2) * Lines.Length)

            For I = 0 To UBound(Lines)
                sb.AppendLine(Lines(I))
            Next
            JobScriptForm.RichText = sb.ToString

            ' _OK becomes true only here. SubmitJob resets it at the start of every submit.
            _OK = True
            RaiseEvent NotifySubmitDone(True, "Job Number: " & _LastJobNumber)
        End If

        _IsSubmitting = False
    End Sub

#Region "Subroutines"
    ''' <summary>
    ''' Cuts each string in A into consecutive L-character pieces, in order, with the last piece
    ''' possibly shorter. For "ABCDEFG" with L = 3, S = (7+2)\3 = 3, giving "ABC", "DEF", "G". An
    ''' empty string adds no pieces. L of 0 divides by zero, and a Nothing element throws at Length.
    ''' </summary>
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim V As Integer = 0 'initially
        Dim S As Integer
        Dim T As String
        Dim B() As String = Nothing


        With Me
            For I = LBound(A) To UBound(A)
                K = 1
                S = (A(I).Length() + L - 1) \ L

                For J = 0 To S - 1
                    V = V + 1
                    ' The array grows by one for each piece. V counts pieces across all of A, not
                    ' per record.
                    ReDim Preserve B(V - 1)
                    ' Mid is 1-based, so K starts at 1 and moves forward by L for each piece.
                    T = Mid(A(I), K, L)
                    B(V - 1) = Mid(A(I), K, L)
                    K = K + L
                Next
            Next
        End With

        SplitRecords = B

    End Function
#End Region

    Private _OK As Boolean = False
    ''' <summary>
    ''' This is true only after the last submit got a "03" reply.
    ''' </summary>
    Protected Friend ReadOnly Property OK() As Boolean
        Get
            Return _OK
        End Get
    End Property

    ''' <summary>
    ''' SubmitParms is a structure, so the getter returns a copy. Changes must be made by assigning
    ''' a whole SubmitParms to FileParms.
    ''' </summary>
    Private _myFileParms As SubmitParms
    Public Property FileParms() As SubmitParms
        Get
            Return _myFileParms
        End Get
        Set(ByVal Value As SubmitParms)
            _myFileParms = Value
        End Set
    End Property

    Private _PrelistFinalSTRSorPERSData As QSSSystem.Databases.RETSYS.M_TRANS_CTL
    ''' <summary>
    ''' This is the wait flag shared by SubmitJob and the three handlers. It is cleared by whichever
    ''' outcome arrives first.
    ''' </summary>
    Private _IsSubmitting As Boolean = False
    Private _LastJobNumber As String

End Class
