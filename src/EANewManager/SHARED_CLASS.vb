' Fetches reference data from the server through one DataManager held in a shared field. Each
' function sets a request buffer, a command code, an option code and the expected record length,
' then parses the reply records into structures or strings. Because the DataManager is shared, a
' call made while another call is still waiting, for example from a UI event during the wait, is
' refused and returns False. The structure here slices a fixed-width string into its fields by
' position.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace EANewManager

Public Structure AUTOCALC_RETBASE_FLAG 'Tax Filers Only
    Dim Flag As String 'Screen 2
    Dim RetBaseCurrentFY As String '  IF TAXYR = FYR THEN
    Dim RetBaseCurrentFYAnnFactor1 As String ' RBT asaFYR and (asaFYR MOD 100) in (06, 12)
    Dim RetBaseCurrentFYAnnFactor2 As String
    Dim RetBaseNextFY As String ' IF TAXYR = FYR+1 THEN
    Dim RetBaseNextFYAnnFactor1 As String 'RBT asaFYR and (asaFYR MOD 100) in (06, 12)
    Dim RetBaseNextFYAnnFactor2 As String
    Dim Rfu As String
    ''' <summary>
    ''' Visual Basic structures cannot declare a parameterless constructor, so this unused argument
    ''' is what allows a constructor that blanks every field.
    ''' </summary>
    Sub New(ByVal dummy As String)
        Flag = "" 'Screen 2
        RetBaseCurrentFY = "" '  IF TAXYR = FYR THEN
        RetBaseCurrentFYAnnFactor1 = "" ' RBT asaFYR and (asaFYR MOD 100) in (06, 12)
        RetBaseCurrentFYAnnFactor2 = ""
        RetBaseNextFY = "" ' IF TAXYR = FYR+1 THEN
        RetBaseNextFYAnnFactor1 = "" 'RBT asaFYR and (asaFYR MOD 100) in (06, 12)
        RetBaseNextFYAnnFactor2 = ""
        Rfu = ""
    End Sub
    ''' <summary>
    ''' Reads fixed offsets: 1 character at 0, 2 at 1, 4 at 3, 2 at 7, 2 at 9, 4 at 11, 2 at 15 and
    ''' 20 at 17. The string therefore needs at least 37 characters, or Substring throws.
    ''' </summary>
    Public Sub FromString(ByVal theString As String)
        Flag = theString.Substring(0, 1) 'Screen 2
        RetBaseCurrentFY = theString.Substring(1, 2) '  IF TAXYR = FYR THEN
        RetBaseCurrentFYAnnFactor1 = theString.Substring(3, 4) ' RBT asaFYR and (asaFYR MOD 100) in (06, 12)
        RetBaseCurrentFYAnnFactor2 = theString.Substring(7, 2)
        RetBaseNextFY = theString.Substring(9, 2) ' IF TAXYR = FYR+1 THEN
        RetBaseNextFYAnnFactor1 = theString.Substring(11, 4) 'RBT asaFYR and (asaFYR MOD 100) in (06, 12)
        RetBaseNextFYAnnFactor2 = theString.Substring(15, 2)
        Rfu = theString.Substring(17, 20)
    End Sub
End Structure

Public Class SHARED_CLASS

    ''' <summary>
    ''' Created when the class is first used. The Is Nothing checks in each function matter only if
    ''' the field is later set to Nothing.
    ''' </summary>
    Private Shared _DM As New TELNEZA.DataManager.DataManager
    Public Shared Function GetEditRuleViolations(ByVal theDI As String, ByVal theFY As String, ByVal theEditType As String, ByVal theTotalNoOfFieldsToEdit As String, ByVal theEDIT_RULE_TABLE() As EDIT_RULE_TABLE, ByRef retEDIT_RULE_VIOLATION_TABLE() As EDIT_RULE_VIOLATION_TABLE) As Boolean
        Dim ret As Boolean = False
        Dim records() As String = Nothing
        Dim theBuff As New System.Text.StringBuilder
        Dim theEDIT_TABLE_SUPPLIED As New System.Text.StringBuilder
        If _DM Is Nothing Then
            _DM = New TELNEZA.DataManager.DataManager
        End If
        Dim i As Integer
        For i = 0 To theEDIT_RULE_TABLE.Length - 1
            theEDIT_TABLE_SUPPLIED.Append(theEDIT_RULE_TABLE(i).ToString)
        Next
        theEDIT_TABLE_SUPPLIED.Append(Space(565))
        ' The request is four two-character header fields, followed by the concatenated rule
        ' entries with 565 spaces appended, then 20 spaces.
        theBuff.Append(GetFixedLengthString(theDI, 2, Space(1), True)) ' DI
        theBuff.Append(GetFixedLengthString(theFY, 2, "0"c, False)) ' FY
        theBuff.Append(GetFixedLengthString(theEditType, 2, Space(1), True)) ' Screen No.
        theBuff.Append(GetFixedLengthString(theTotalNoOfFieldsToEdit, 2, Space(1), True)) ' Total no. of fields using the current screen
        theBuff.Append(theEDIT_TABLE_SUPPLIED.ToString) ' Fields:Values to be edited using the current screen
        theBuff.Append(Space(20)) ' RFU
        Dim theMC As New DataManager.MESSAGE_COMMAND
        theMC.SearchSocket = _MySocketProxy
        theMC.RequestBuffer = theBuff.ToString
        theMC.MessageCommand = "13"
        theMC.MessageOption = "04"
        theMC.RecordSize = 89
        _DM.SetServerCommand(theMC)
        Try
            retEDIT_RULE_VIOLATION_TABLE = Nothing
            ' ExecuteQueryCommand is joined with And, so both it and the records check are always
            ' evaluated. Only the first record is checked for length 89 and for the no-errors
            ' text, which is compared trimmed and upper-cased. True therefore means violations
            ' were parsed. No errors, a failure or a refusal all return False with the table
            ' Nothing.
            If _DM.ExecuteQueryCommand(records) And (records IsNot Nothing AndAlso records.Length > 0) AndAlso records(0).Length = 89 AndAlso records(0).Trim.ToUpper <> "NO ERRORS FOUND" Then
                For i = 0 To records.Length - 1
                    ReDim Preserve retEDIT_RULE_VIOLATION_TABLE(i)
                    retEDIT_RULE_VIOLATION_TABLE(i).FromString(records(i))
                Next
                ret = True
            End If
        Catch ex As Exception
            ret = False
        End Try
        Return ret
    End Function
    Public Shared Function GetMiscParameters(ByVal _district As String, ByRef _MISC_PARAMETERS As MISC_PARAMETERS) As Boolean
        Dim ret As Boolean = False
        Dim records() As String = Nothing
        If _DM Is Nothing Then
            _DM = New TELNEZA.DataManager.DataManager
        End If
        Dim theMC As New DataManager.MESSAGE_COMMAND
        theMC.SearchSocket = _MySocketProxy
        theMC.RequestBuffer = _district
        theMC.MessageCommand = "03"
        theMC.MessageOption = "02"
        theMC.RecordSize = 57
        ' A Nothing district makes the ToString in PrepareServerCommand throw here, outside the
        ' Try, so the exception reaches the caller.
        _DM.SetServerCommand(theMC)
        Try
            ' Replaced before the query, so on a False result the caller still gets a new
            ' MISC_PARAMETERS. Only the first record is parsed.
            _MISC_PARAMETERS = New MISC_PARAMETERS
            If _DM.ExecuteQueryCommand(records) And (records IsNot Nothing AndAlso records.Length > 0) AndAlso records(0).Length = 57 Then
                _MISC_PARAMETERS.FromString(records(0))
                ret = True
            End If
        Catch ex As Exception
            ret = False
        End Try
        Return ret
    End Function
    Public Shared Function GetPP02PXDATA(ByRef aPP02XDATA As String()) As Boolean
        Dim ret As Boolean = False
        Dim records() As String = Nothing
        aPP02XDATA = Nothing
        If _DM Is Nothing Then
            _DM = New TELNEZA.DataManager.DataManager
        End If
        Dim theMC As New DataManager.MESSAGE_COMMAND
        theMC.SearchSocket = _MySocketProxy
        theMC.RequestBuffer = "PP02PX"
        theMC.MessageCommand = "12"
        theMC.MessageOption = "21"
        theMC.RecordSize = 80
        _DM.SetServerCommand(theMC)
        Try
            Dim theRecordCount As Integer = 0
            Dim theRecord As String = ""
            ' Each entry is four characters. PT and PS carry two trailing spaces so they compare
            ' equal to a four-character prefix.
            Dim ScreenCtrlArray(3) As String
            ScreenCtrlArray(0) = "RATE"
            ScreenCtrlArray(1) = "SPEP"
            ScreenCtrlArray(2) = "PT  "
            ScreenCtrlArray(3) = "PS  "
            Dim i As Integer
            If _DM.ExecuteQueryCommand(records) And (records IsNot Nothing AndAlso records.Length > 0) AndAlso records(0).Length = 80 Then
                For i = 0 To records.Length - 1
                    theRecord = records(i).Trim
                    ' Skips trimmed records that start with a semicolon or are shorter than 8
                    ' characters. Kept records are stored trimmed but not upper-cased, so "rate
                    ' ..." matches RATE and is stored as "rate ...". The function returns True
                    ' only when at least one record is kept.
                    If Not theRecord.StartsWith(";") AndAlso theRecord.Length >= 8 Then
                        theRecord = theRecord.Substring(0, 4).ToUpper
                        If ScreenCtrlArray(0) = theRecord Or ScreenCtrlArray(1) = theRecord Or ScreenCtrlArray(2) = theRecord Or ScreenCtrlArray(3) = theRecord Then
                            ReDim Preserve aPP02XDATA(theRecordCount)
                            aPP02XDATA(theRecordCount) = records(i).Trim
                            theRecordCount += 1
                            ret = True
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function
End Class
End Namespace
