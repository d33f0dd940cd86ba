' Turns fixed-width configuration replies, fetched by key through
' TELTANORClass.ProcessRequestForUSERSEC, into permissions, defaults, code lists and ranges that
' callers query. Most nested structures follow one path: Initialize or a shared getter requests a
' key, FromString slices the padded reply by character position into fields, and properties or
' Is... functions interpret those fields. Several readers walk numbered keys and stop early once a
' reply or entry comes back empty. IsSSNChangeAllowedForDistrict answers False until
' InitializeChangeSSNDistrictsArray fills the shared array, and USERSEC_PP02DE alone waits on a
' socket reply behind shared busy flags.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' Holds one shared district array and its two methods; every other member is a nested structure or
''' class tied to its own key or key family.
''' </summary>
Friend NotInheritable Class UserSecurityManager
   ''' <summary>
   ''' Filled only by InitializeChangeSSNDistrictsArray and stays Nothing until then;
   ''' IsSSNChangeAllowedForDistrict treats Nothing as no district allowed.
   ''' </summary>
   Private Shared _ChangeSSNDistricts() As Integer = Nothing
   ''' <summary>
   ''' Reads keys GCHGSSN0 through GCHGSSN9 in turn and expands every district range found into
   ''' single district numbers appended to _ChangeSSNDistricts. Each reply holds up to ten
   ''' 6-character entries, read as a two-digit from district at offset 0 and a two-digit to
   ''' district at offset 3; "03-07" adds 3, 4, 5, 6 and 7. Any blank reply, blank entry, zero bound
   ''' or reversed range ends the whole method, and the districts added so far are kept.
   ''' </summary>
   Friend Shared Sub InitializeChangeSSNDistrictsArray()
      Dim intSubscript As Integer
      Dim intCount As Integer
      Dim strRecID As String = "GCHGSSN"
      Dim strKey As String = Nothing
      Dim strReply As String = Nothing
      Dim strDistrictList As String = Nothing
      Dim strDistricts() As String
      Dim strDistrict As String
      Dim intFromDistrict As Integer
      Dim intToDistrict As Integer
      Dim intIndex As Integer
      ' intCount runs across all ten keys, so districts from later keys follow those from earlier
      ' keys, and the array grows by one slot per district through ReDim Preserve.
      intCount = 0
      For intIndex = 0 To 9
         strKey = strRecID & intIndex.ToString

         strReply = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(strKey, 1, 70)
         ' Exit Sub rather than moving to the next key, so a blank reply at key N means the keys
         ' after N are never requested.
         If String.IsNullOrEmpty(Trim(strReply)) Then Exit Sub

         ' Forces the reply to 60 characters so the split below yields ten 6-character entries.
         ' Short replies go through GetFixedLengthString with width 60 and a space filler, and
         ' longer ones are cut.
         If strReply.Length < 60 Then
            strReply = CoreRoutines.GetFixedLengthString(strReply, 60, Space(1), True)
         Else
            strReply = strReply.Substring(0, 60)
         End If
         strDistricts = SplitStringIntoFixedSizeStringArray(strReply, 6)
         intFromDistrict = 0
         intToDistrict = 0
         For Each strDistrict In strDistricts
            If String.IsNullOrEmpty(Trim(strDistrict)) Then Exit Sub

            ' TryParse sets its target to 0 when the text is not a number, and the zero checks
            ' below turn that into a stop. The characters at offsets 2 and 5 are never read.
            Integer.TryParse(strDistrict.Substring(0, 2), intFromDistrict)
            Integer.TryParse(strDistrict.Substring(3, 2), intToDistrict)

            If intFromDistrict = 0 Then Exit Sub
            If intToDistrict = 0 Then Exit Sub
            ' A reversed entry such as "07-03" stops all processing rather than being swapped.
            If intToDistrict < intFromDistrict Then Exit Sub

            ' An entry whose two bounds match, such as "05-05", adds exactly one district.
            If intFromDistrict = intToDistrict Then
               ReDim Preserve _ChangeSSNDistricts(intCount)
               _ChangeSSNDistricts(intCount) = intFromDistrict
               intCount += 1
            Else
               ' An inclusive range such as "10-12" appends 10, 11 and 12. Districts repeated
               ' across entries are appended again, not merged.
               For intSubscript = intFromDistrict To intToDistrict
                  ReDim Preserve _ChangeSSNDistricts(intCount)
                  _ChangeSSNDistricts(intCount) = intSubscript
                  intCount += 1
               Next
            End If
         Next
      Next

   End Sub
   ''' <summary>
   ''' Parses theDist as an integer and looks it up in the expanded list. Returns False before
   ''' InitializeChangeSSNDistrictsArray has run, for non-numeric text and for "00"; "05" and "5"
   ''' both match district 5.
   ''' </summary>
   Friend Shared Function IsSSNChangeAllowedForDistrict(ByVal theDist As String) As Boolean
      If _ChangeSSNDistricts Is Nothing Then Return False
      Dim intDistrict As Integer = 0
      Integer.TryParse(theDist, intDistrict)
      If intDistrict = 0 Then Return False

      Return Array.IndexOf(_ChangeSSNDistricts, intDistrict) >= 0
   End Function

   ''' <summary>
   ''' Two-character record read from key GUIPAF plus a district: offset 0 turns automatic logging
   ''' on, and offset 1 selects one of the three form-based logging modes.
   ''' </summary>
   Friend Structure USERSEC_GUIPAF_DI
      Public AutoPAFLoggingEnabled As Boolean
      Public FormBasedLoggingDisabled As Boolean
      Public FormBasedLoggingOptional As Boolean
      Public FormBasedLoggingMandatory As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 2

      Public Sub FromString(ByVal theString As String)
         ' Null, empty or one-character input changes no flag, which for a new structure leaves
         ' all four False.
         If String.IsNullOrEmpty(theString) Then Return
         If theString.Length < 2 Then Return

         ' UCase makes lower-case y count as Y; any other character turns automatic logging off.
         AutoPAFLoggingEnabled = UCase(theString.Substring(0, 1)) = "Y"

         Dim oneChar As String = theString.Substring(1, 1)
         ' A blank or 1 means disabled, 2 optional and 3 mandatory. Any other character leaves all
         ' three form flags as they were, so a new structure reports none of the three modes.
         If oneChar = Space(1) Or oneChar = "1" Then
            FormBasedLoggingDisabled = True
            FormBasedLoggingOptional = False
            FormBasedLoggingMandatory = False
         ElseIf oneChar = "2" Then
            FormBasedLoggingDisabled = False
            FormBasedLoggingOptional = True
            FormBasedLoggingMandatory = False
         ElseIf oneChar = "3" Then
            FormBasedLoggingDisabled = False
            FormBasedLoggingOptional = False
            FormBasedLoggingMandatory = True
         End If
      End Sub

      ''' <summary>
      ''' Builds the key from "GUIPAF" and the district, so "07" gives "GUIPAF07", then parses the
      ''' reply. A district that is null or not exactly two characters long returns a structure with
      ''' every flag False, without making a request.
      ''' </summary>
      Public Shared Function GetForDistrict(ByVal theDistrict As String) As USERSEC_GUIPAF_DI
         Dim returnValue As New USERSEC_GUIPAF_DI
         If String.IsNullOrEmpty(theDistrict) Then Return returnValue
         If theDistrict.Length <> 2 Then Return returnValue

         Dim theID As String = "GUIPAF" & theDistrict

         returnValue.FromString(TELTANORClass.ProcessRequestForUSERSEC(theID, 1, 70))

         Return returnValue
      End Function

   End Structure

   ''' <summary>
   ''' Key PHUPDT, split into a one-character warrant flag, a two-character return format, a
   ''' one-character balance option and everything after those four characters as Rfu. The setters
   ''' change only the fields in memory; _Buffer is not rebuilt from them.
   ''' </summary>
   Friend Structure USERSEC_PHUPDT
      Private _Buffer As String
      Private _CheckWarrantFlag As String
      Private _RetFormat As String
      Private _BalanceOption As String
      Private _Rfu As String

      Public Sub Initialize()
         ' Padded to 50 here and to 60 in FromString, so any non-blank reply up to 60 characters
         ' leaves Rfu 56 characters long.
         _Buffer = TELTANORClass.ProcessRequestForUSERSEC("PHUPDT", 1, 70).PadRight(50, " "c)
         FromString(_Buffer)
      End Sub

      Private Sub FromString(theString As String)
         ' A blank reply exits here. _Buffer then keeps the padded spaces set by Initialize, and
         ' the four parsed fields stay Nothing on a new structure.
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub

         If theString.Length < 60 Then
            theString = theString.PadRight(60, " "c)
         End If
         _Buffer = theString

         ' Mid is 1-based: positions 1, 2 to 3, 4, and 5 onward map to the warrant flag, return
         ' format, balance option and Rfu.
         _CheckWarrantFlag = Mid(theString, 1, 1)
         _RetFormat = Mid(theString, 2, 2)
         _BalanceOption = Mid(theString, 4, 1)
         _Rfu = Mid(theString, 5)
      End Sub

      Public Property CheckWarrantFlag() As String
         Get
            Return _CheckWarrantFlag
         End Get
         Set(ByVal value As String)
            _CheckWarrantFlag = value
         End Set
      End Property

      Public Property RetFormat() As String
         Get
            Return _RetFormat
         End Get
         Set(ByVal value As String)
            _RetFormat = value
         End Set
      End Property

      Public Property BalanceOption() As String
         Get
            Return _BalanceOption
         End Get
         Set(ByVal value As String)
            _BalanceOption = value
         End Set
      End Property

      Public Property Rfu() As String
         Get
            Return _Rfu
         End Get
         Set(ByVal value As String)
            _Rfu = value
         End Set
      End Property
   End Structure

   ''' <summary>
   ''' Key PDMODE: offset 0 set to P or p selects plan mode, offsets 1 to 12 are a string of valid
   ''' type codes, and offset 13 is the override-amount setting read by the three Override
   ''' properties.
   ''' </summary>
   Friend Structure USERSEC_PDMODE
      Private _theBuffer As String
      Private _isPlanMode As Boolean
      Private _ValidTypes As String
      Private _OverideAmount As String

      Public Sub Initialize()
         _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PDMODE", 1, 70).PadRight(50, " "c)
         _isPlanMode = False
         ' Reset before parsing, so a blank reply gives plan mode off, no valid types
         ' (UseGenericTypes True) and an empty override setting (OverrideAmtsOK True).
         _ValidTypes = Nothing
         _OverideAmount = ""
         FromString(_theBuffer)
      End Sub

      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub

         _theBuffer = theString

         _isPlanMode = theString.Substring(0, 1).ToUpper = "P"
         _ValidTypes = theString.Substring(1, 12)
         _OverideAmount = theString.Substring(13, 1)
      End Sub

      Friend ReadOnly Property IsPlanMode() As Boolean
         Get
            Return _isPlanMode
         End Get
      End Property

      ''' <summary>
      ''' A substring test with InStr, not a per-code comparison: with valid types "ABC", both "A"
      ''' and "BC" return True and "D" returns False. An empty check string makes InStr return its
      ''' start position, so it counts as valid whenever _ValidTypes is not empty.
      ''' </summary>
      Default Friend ReadOnly Property ValidType(ByVal strCheckType As String) As Boolean
         Get
            Dim nReturn As Boolean
            nReturn = False
            If InStr(_ValidTypes, strCheckType) > 0 Then nReturn = True
            Return nReturn
         End Get
      End Property

      Friend ReadOnly Property UseGenericTypes() As Boolean
         Get
            Dim nReturn As Boolean
            nReturn = False
            ' True when no type code was configured: offsets 1 to 12 are all blank, or no reply
            ' was parsed and the field is still Nothing.
            If Trim$(_ValidTypes) = "" Then nReturn = True
            Return nReturn
         End Get
      End Property

      Friend ReadOnly Property OverrideAmtsOK() As Boolean
         Get
            Dim nReturn As Boolean
            nReturn = False
            ' Blank and Y, in any case, both allow overrides, so an unset override position
            ' behaves like Y. N and W are handled by the two properties below, and any other
            ' character makes all three properties False.
            If (Trim$(_OverideAmount.ToUpper) = "Y") Or (Trim$(_OverideAmount) = "") Then nReturn = True
            Return nReturn
         End Get
      End Property

      Friend ReadOnly Property NoOverrideAmts() As Boolean
         Get
            Dim nReturn As Boolean
            nReturn = False
            If Trim$(_OverideAmount.ToUpper) = "N" Then nReturn = True
            Return nReturn
         End Get
      End Property

      Friend ReadOnly Property OverrideAmtsWarning() As Boolean
         Get
            Dim nReturn As Boolean
            nReturn = False
            If Trim$(_OverideAmount.ToUpper) = "W" Then nReturn = True
            Return nReturn
         End Get
      End Property

      Friend ReadOnly Property Buffer() As String
         Get
            Return _theBuffer
         End Get
      End Property
   End Structure

   ''' <summary>
   ''' Key S125CTL: offset 0 set to Y or y enables the feature, offsets 1 to 4 hold a deduction
   ''' code, and offset 5 holds a one-character field number.
   ''' </summary>
   Friend Structure USERSEC_S125CTL
      Private _theBuffer As String
      Private _isEnabled As Boolean
      Private _volDedCode As String
      Private _userDefinedFieldNumber As String

      Private Sub SetDefaults()
         _theBuffer = Nothing
         _isEnabled = False
         _volDedCode = Nothing
         _userDefinedFieldNumber = Nothing
      End Sub

      Public Sub Initialize()
         SetDefaults()
         _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("S125CTL", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
      End Sub

      Friend ReadOnly Property Buffer() As String
         Get
            Return _theBuffer
         End Get
      End Property

      Friend ReadOnly Property volDedCode() As String
         Get
            Return _volDedCode
         End Get
      End Property

      Friend ReadOnly Property IsEnabled() As Boolean
         Get
            Return _isEnabled
         End Get
      End Property

      Friend ReadOnly Property UserDefinedFieldNumber() As String
         Get
            Return _userDefinedFieldNumber
         End Get
      End Property

      ''' <summary>
      ''' True only when the feature is enabled and both the code and the field number contain a
      ''' non-blank character. Every other path reaches End Get and returns the Boolean default,
      ''' False.
      ''' </summary>
      Friend ReadOnly Property IsConfigured() As Boolean
         Get
            If _isEnabled Then
               If Not String.IsNullOrEmpty(Trim(_volDedCode)) Then
                  If Not String.IsNullOrEmpty(Trim(_userDefinedFieldNumber)) Then
                     Return True
                  End If
               End If
            End If
         End Get
      End Property

      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         ' Initialize pads the reply to 50 before calling here, so on that path this length check
         ' never triggers.
         If theString.Length < 6 Then Exit Sub
         _theBuffer = theString
         Try
            _isEnabled = theString.Substring(0, 1).ToUpper = "Y"
            _volDedCode = theString.Substring(1, 4)
            _userDefinedFieldNumber = theString.Substring(5, 1)
         Catch ex As Exception

         End Try
      End Sub
   End Structure

   ''' <summary>
   ''' Builds the list of accepted one-character selections: the three defaults plus each distinct
   ''' character of the reply under key W4EIC, compared case-sensitively.
   ''' </summary>
   Friend Structure USERSEC_W4EIC  'Manage Employee based on SSN
      Private _theBuffer As String
      Private _ValidValues() As String

      Private Sub SetDefaults()
         _ValidValues = {" ", "A", "B"}  'Can't copy employee based on SSN/Can't Add employee based on SSN
      End Sub

      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         _theBuffer = theString

         Dim theChars() As Char = theString.ToCharArray
         If theChars Is Nothing Then Exit Sub
         ' New characters are appended after the defaults in first-seen order, so a reply "CDC"
         ' gives space, A, B, C, D. The padding spaces add nothing because a space is already in
         ' the list.
         Dim i As Integer = _ValidValues.Length
         Dim strChar As String
         For Each c As Char In theChars
            strChar = CStr(c)
            If Array.IndexOf(_ValidValues, strChar) < 0 Then
               ReDim Preserve _ValidValues(i)
               _ValidValues(i) = strChar
               i += 1
            End If
         Next
      End Sub

      Public Sub Initialize()
         SetDefaults()
         _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("W4EIC", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
      End Sub
      Public ReadOnly Property TheBuffer As String
         Get
            Return _theBuffer
         End Get
      End Property
      Public ReadOnly Property ValidValues As String()
         Get
            Return _ValidValues
         End Get
      End Property

      ''' <summary>
      ''' Exact string match against the collected single characters, with case respected, so "a" is
      ''' rejected unless a lower-case a appeared in the reply.
      ''' </summary>
      Public Function IsValidSelection(theSelection As String) As Boolean
         Return Array.IndexOf(_ValidValues, theSelection) >= 0
      End Function
   End Structure

   ''' <summary>
   ''' Key PP02CR: pay-period dates are shown only when the reply begins with upper-case PP.
   ''' </summary>
   Friend Structure USERSEC_PP02CR
      Private _theBuffer As String
      Private _DisplayPPDates As Boolean

      Public Sub Initialize()
         SetDefaults()
         _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PP02CR", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
      End Sub

      Private Sub SetDefaults()
         _theBuffer = Nothing
         _DisplayPPDates = False
      End Sub

      Private Sub FromString(theString As String)
         _theBuffer = theString
         If Not String.IsNullOrEmpty(Trim(theString)) Then
            ' Substring(0, 2) always fits because Initialize pads to 50. Any other start leaves
            ' the flag at its False default.
            If _theBuffer.Substring(0, 2) = "PP" Then _DisplayPPDates = True
         End If
      End Sub

      Public ReadOnly Property DisplayPPDates() As Boolean
         Get
            Return _DisplayPPDates
         End Get
      End Property
   End Structure

   ''' <summary>
   ''' Key CRINSP: offsets 0 and 1 each turn one flag on, and only for an upper-case Y. A blank
   ''' reply leaves both False.
   ''' </summary>
   Friend Structure USERSEC_CRINSP
      Private _theBuffer As String
      Private _MultiDistrict As Boolean
      Private _CommentsAllowed As Boolean

      Public Sub Initialize()
         SetDefaults()
         _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("CRINSP", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
      End Sub

      Private Sub SetDefaults()
         _theBuffer = Nothing
         _MultiDistrict = False
         _CommentsAllowed = False
      End Sub

      Private Sub FromString(theString As String)
         _theBuffer = theString
         If Not String.IsNullOrEmpty(Trim(theString)) Then
            If _theBuffer.Substring(0, 1) = "Y" Then _MultiDistrict = True
            If _theBuffer.Substring(1, 1) = "Y" Then _CommentsAllowed = True
         End If
      End Sub

      Public ReadOnly Property MultiDistrict() As Boolean
         Get
            Return _MultiDistrict
         End Get
      End Property
      Public ReadOnly Property CommentsAllowed() As Boolean
         Get
            Return _CommentsAllowed
         End Get
      End Property
   End Structure

   ''' <summary>
   ''' Key PP02W4: freeform is the default. A reply whose first character is Y or y turns freeform
   ''' off, and any other non-blank first character keeps it on.
   ''' </summary>
   Friend Structure USERSEC_PP02W4
      Private _theBuffer As String
      Private _IsFreeform As Boolean

      Public Sub Initialize()
         SetDefaults()
         _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PP02W4", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
      End Sub

      Private Sub SetDefaults()
         _theBuffer = Nothing
         _IsFreeform = True
      End Sub

      Private Sub FromString(theString As String)
         _theBuffer = theString
         If Not String.IsNullOrEmpty(Trim(theString)) Then
            _IsFreeform = Not "Yy".Contains(_theBuffer.Substring(0, 1))
         End If
      End Sub

      Public ReadOnly Property IsFreeform() As Boolean
         Get
            Return _IsFreeform
         End Get
      End Property
   End Structure
   ''' <summary>
   ''' Loads the allowed value ranges for one slot, 1 to 5, from up to ten keys made of PP2W4U, the
   ''' slot digit and a record digit; slot 3 gives PP2W4U30 through PP2W4U39. Each reply holds up to
   ''' four 14-character ranges: a 6-character from value at offset 0 and a 6-character to value at
   ''' offset 7.
   ''' </summary>
   Friend Structure USERSEC_PP2W4UXY
      Private _theBuffer As String
      Private _fromValues() As String
      Private _toValues() As String

      Public Sub New(slotNumber As Integer)
         Initialize(slotNumber)
      End Sub
      Private Sub Initialize(slotNumber As Integer)
         ' A slot outside 1 to 5 loads nothing, which IsAllAllowed then reports as allow-all.
         If slotNumber > 5 Then Exit Sub
         If slotNumber < 1 Then Exit Sub

         Dim recCounter As Integer
         ' Implicit Integer-to-String conversion, so slot 3 becomes "3" in the key.
         Dim slotString As String = slotNumber
         Dim strKey As String = Nothing
         Dim strReply As String = Nothing
         Dim Ranges() As String
         Dim strRange As String
         Dim intCount As Integer = 0
         Dim recID As Integer
         recCounter = 0
         For recID = 0 To 9
            strKey = "PP2W4U" & slotString & recID
            strReply = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(strKey, 1, 70)

            ' The first blank reply ends the key walk, and the ranges loaded so far are kept.
            If String.IsNullOrEmpty(Trim(strReply)) Then Exit For

            Ranges = Nothing
            Try
               Ranges = SplitStringIntoFixedSizeStringArray(strReply, 14)
            Catch ex As Exception
            End Try

            If Ranges Is Nothing Then Exit For
            ' At most four ranges are read per reply. A blank range, or any exception such as too
            ' few pieces or a piece shorter than 13 characters, leaves this reply's loop and moves
            ' on to the next key.
            For intCount = 0 To 3
               strRange = Nothing
               Try
                  strRange = Ranges(intCount)
                  If String.IsNullOrEmpty(Trim(strRange)) Then
                     Exit For
                  Else
                     ' The from and to arrays grow together, so index N in both describes the same
                     ' range.
                     ReDim Preserve _fromValues(recCounter)
                     ReDim Preserve _toValues(recCounter)
                     _fromValues(recCounter) = strRange.Substring(0, 6)
                     _toValues(recCounter) = strRange.Substring(7, 6)
                     recCounter += 1
                  End If
               Catch ex As Exception
                  Exit For
               End Try
            Next
         Next
      End Sub
      ''' <summary>
      ''' True when no range was loaded. Otherwise the function reaches End Function and returns the
      ''' Boolean default, False.
      ''' </summary>
      Friend Function IsAllAllowed() As Boolean
         If _fromValues Is Nothing Then Return True
         If _fromValues.Length = 0 Then Return True
      End Function
      ''' <summary>
      ''' Builds a fresh instance and reloads the slot's ranges on every call, then checks theValue
      ''' against each inclusive range with String.Compare, which uses culture-aware ordering. With
      ''' range 000100 to 000199, 000150 is valid and 000200 is not. A blank value is rejected
      ''' whenever any range exists.
      ''' </summary>
      Public Shared Function IsValidValue(slotNumber As Integer, theValue As String) As Boolean
         Dim strValue As New USERSEC_PP2W4UXY
         Dim theReturn As Boolean = False
         strValue.Initialize(slotNumber)
         If strValue.IsAllAllowed Then Return True
         If String.IsNullOrEmpty(Trim(theValue)) Then Return False

         For intCount As Integer = 0 To strValue._fromValues.Length - 1
            If String.Compare(theValue, strValue._fromValues(intCount)) >= 0 Then
               If String.Compare(theValue, strValue._toValues(intCount)) <= 0 Then
                  Return True
               End If
            End If
         Next
         Return theReturn
      End Function
   End Structure
   ''' <summary>
   ''' Shared-only holder for key PP02W4SM. The private constructor blocks instances, and the shared
   ''' constructor makes the request once, the first time CheckSMF or Buffer is used.
   ''' </summary>
   Public NotInheritable Class USERSEC_PP02W4SM
      Private Const ID As String = "PP02W4SM"
      Private Sub New()
      End Sub

      Private Shared Sub Parse(ByVal str As String)
         If String.IsNullOrEmpty(Trim(str)) Then Exit Sub
         Try
            Buffer = str
            ' CheckSMF is True when the first character is H, h, S or s. A blank reply assigns
            ' neither property.
            CheckSMF = "HhSs".Contains(str.Substring(0, 1))
         Catch ex As Exception
         End Try
      End Sub

      Shared Sub New()
         Parse(TELTANORClass.ProcessRequestForUSERSEC(ID, 1, 70))
      End Sub

      ''' New property to capture Social Security Number Displayed or Masked on PP/02/PP/GEN/EMP/EMP/ADD/YN screen
      Public Shared Property CheckSMF() As Boolean
         Get
            Return _checkSMF
         End Get
         Private Set(ByVal value As Boolean)
            _checkSMF = value
         End Set
      End Property
      Private Shared _checkSMF As Boolean = False
      Public Shared Property Buffer() As String
         Get
            Return _buffer
         End Get
         Private Set(ByVal value As String)
            _buffer = value
         End Set
      End Property
      Private Shared _buffer As String = Nothing
   End Class
   ''' <summary>
   ''' One 10-character form entry: form ID at offsets 0 to 3, action code at 4 to 7, Y or y at 8 to
   ''' allow override, and a delimiter at 9.
   ''' </summary>
   Friend Structure USERSEC_GPFL_DI_NN_REC
      Public FormID As String
      Public PAFActionCode As String
      Public CanOverrideDefaultPAF As Boolean
      Public Delimiter As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 10

      Public Sub FromString(ByVal theString As String)
         ' The defaults are override allowed and delimiter ";". They survive when the action code
         ' is blank, because parsing returns right after reading it, and they also survive when
         ' the string is too short to reach a position.
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then
            SetDefaults()
            Return
         End If

         Try
            FormID = theString.Substring(0, 4)
            PAFActionCode = theString.Substring(4, 4)
            ' For a blank action code the entry keeps its FormID and blank code, and the override
            ' flag stays at its True default.
            If Trim(PAFActionCode).Length = 0 Then Return
            CanOverrideDefaultPAF = False
            CanOverrideDefaultPAF = (UCase(theString.Substring(8, 1)) = "Y")
            Delimiter = theString.Substring(9, 1)
         Catch ex As Exception
         End Try
      End Sub

      Private Sub SetDefaults()
         FormID = Nothing
         PAFActionCode = Nothing
         CanOverrideDefaultPAF = True
         Delimiter = ";"
      End Sub

   End Structure

   ''' <summary>
   ''' Splits one reply into 10-character entries and parses each entry into Records, in order.
   ''' </summary>
   Friend Structure USERSEC_GPFL_DI_NN
      Public Records() As USERSEC_GPFL_DI_NN_REC
      Private Sub SetDefaults()
         Records = Nothing
      End Sub
      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return

         Dim theArray() As String = SplitStringIntoFixedSizeStringArray(theString, USERSEC_GPFL_DI_NN_REC.BUFFERSIZE)
         If theArray Is Nothing Then Return
         Dim iR As Integer = 0
         ' Records starts with one default element. A reply whose pieces are all empty therefore
         ' still yields one entry with FormID Nothing, and GetGPFL_DI_NNRecFromDistMF treats that
         ' as the end marker.
         ReDim Records(iR)
         Dim theRec As USERSEC_GPFL_DI_NN_REC
         For Each str As String In theArray
            If String.IsNullOrEmpty(str) Then Continue For
            theRec = New USERSEC_GPFL_DI_NN_REC
            theRec.FromString(str)
            ReDim Preserve Records(iR)
            Records(iR) = theRec
            iR += 1
         Next
      End Sub

      ''' <summary>
      ''' Searches keys GPFL plus the district plus 00 to 99 (district 07 gives GPFL0700, GPFL0701
      ''' and so on) for the first entry whose FormID equals theMFID. It stops with the empty record
      ''' at an empty reply or at an entry without a FormID, such as a piece shorter than four
      ''' characters. The empty record never passes through FromString, so its override flag is
      ''' False and its delimiter Nothing, unlike a parsed entry.
      ''' </summary>
      Public Shared Function GetGPFL_DI_NNRecFromDistMF(ByVal theDistrict As String, ByVal theMFID As String) As USERSEC_GPFL_DI_NN_REC
         Dim emptyRec As New USERSEC_GPFL_DI_NN_REC

         If String.IsNullOrEmpty(theDistrict) Then Return emptyRec
         If theDistrict.Length <> 2 Then Return emptyRec
         If String.IsNullOrEmpty(theMFID) Then Return emptyRec
         If theMFID.Length <> 4 Then Return emptyRec

         Dim thePrefix As String
         Dim theKey As String
         Dim theRecord As USERSEC_GPFL_DI_NN
         Dim reply As String
         For I As Integer = 0 To 99
            thePrefix = Format(I, "00")
            theKey = "GPFL" & theDistrict & thePrefix
            theRecord = New USERSEC_GPFL_DI_NN
            Dim tmp As String
            reply = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(theKey, 1, 70)
            tmp = reply
            theRecord.FromString(tmp)
            If theRecord.Records Is Nothing Then Return emptyRec
            For Each record As USERSEC_GPFL_DI_NN_REC In theRecord.Records
               If record.FormID Is Nothing Then Return emptyRec
               If record.FormID = theMFID Then
                  Return record
               End If
            Next
         Next

         Return emptyRec
      End Function
   End Structure

   ''' <summary>
   ''' Key POSCTL, padded to 60: a two-character screen code at offsets 0 to 1 and two Y/N flags at
   ''' offsets 2 and 3.
   ''' </summary>
   Friend Structure USERSEC_POSCTL
      Private theString As String
      Public ScreenUsed As String
      Public AccessScreenNotSelected As Boolean
      Public ReadOnlyAccessScreenNotSelected As Boolean

      Public Sub Initialize()
         theString = TELTANORClass.ProcessRequestForUSERSEC("POSCTL", 1, 70).PadRight(60, " "c)
         FromString(theString)
      End Sub

      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(theString) Then Exit Sub
         If theString.Length < 4 Then Exit Sub

         ScreenUsed = theString.Substring(0, 2)
         ' A space or N clears the flag and Y sets it. Any other character leaves the earlier
         ' value, which is False on a new structure.
         If theString.Substring(2, 1) = " " Or theString.Substring(2, 1) = "N" Then
            AccessScreenNotSelected = False
         ElseIf theString.Substring(2, 1) = "Y" Then
            AccessScreenNotSelected = True
         End If
         If theString.Substring(3, 1) = " " Or theString.Substring(3, 1) = "N" Then
            ReadOnlyAccessScreenNotSelected = False
         ElseIf theString.Substring(3, 1) = "Y" Then
            ReadOnlyAccessScreenNotSelected = True
         End If
      End Sub
      Public ReadOnly Property AsString As String
         Get
            Try
               Return theString
            Catch ex As Exception
               Return ""
            End Try
         End Get
      End Property
      ''' <summary>
      ''' True when the screen code, trimmed and upper-cased, is EA. Before Initialize, ScreenUsed
      ''' is Nothing, Trim throws, and the catch returns False.
      ''' </summary>
      Public ReadOnly Property EnhancedMode As Boolean
         Get
            Try
               If ScreenUsed.Trim().ToUpper() = "EA" Then Return True
               Return False
            Catch ex As Exception
               Return False
            End Try
         End Get
      End Property
   End Structure
   ''' PP/02/JH (Job History)
   Friend Structure USERSEC_PP02JH
      Public AccessLevelJHScreen As String
      Public AccessRecordsMultipleFiscalYears As String
      Public AccessInactiveJHRecords As String
      Public RetieveLabels As Boolean
      Public CuttoffFiscalYear As String
      Public ShowAllCommentsMode As String

      ''' <summary>
      ''' Padding to 7 makes FromString's length check pass for any reply. An empty reply is
      ''' therefore parsed as seven blanks rather than skipped.
      ''' </summary>
      Public Sub Initialize()
         Dim js As String = TELTANORClass.ProcessRequestForUSERSEC("PP02JH", 1, 70)
         js = js.PadRight(7, " "c)
         FromString(js)
      End Sub

      ''' <summary>
      ''' Seven single positions: access level at 0, multiple fiscal years at 1, inactive records at
      ''' 2, labels at 3, cutoff fiscal year at 4 to 5 and comments mode at 6. Labels are retrieved
      ''' for any character at offset 3 except a blank or N.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         If String.IsNullOrEmpty(theString) Then Exit Sub
         If theString.Length < 7 Then Exit Sub

         AccessLevelJHScreen = theString.Substring(0, 1)
         AccessRecordsMultipleFiscalYears = theString.Substring(1, 1)
         AccessInactiveJHRecords = theString.Substring(2, 1)
         If theString.Substring(3, 1).Trim = "" Or theString.Substring(3, 1).Trim = "N" Then
            RetieveLabels = False
         Else
            RetieveLabels = True
         End If
         CuttoffFiscalYear = theString.Substring(4, 2)
         ShowAllCommentsMode = theString.Substring(6, 1)

      End Sub
   End Structure
   ''' <summary>
   ''' Reads key GPP2PTG and sets CanChange when the first character is Y or y. An empty reply gives
   ''' False.
   ''' </summary>
   Friend Structure USERSEC_GPP2TG
      Public CanChange As Boolean
      Public Sub FromString(ByVal theString As String)
         If String.IsNullOrEmpty(theString) Then
            CanChange = False
            Return
         End If
         CanChange = UCase(theString.Substring(0, 1)) = "Y"
      End Sub
      Public Shared Function GetIt() As USERSEC_GPP2TG
         Dim theReturn As New USERSEC_GPP2TG
         theReturn.FromString(TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("GPP2PTG", 1, 70))
         Return theReturn
      End Function
   End Structure


   ''' <summary>
   ''' One 6-character district range such as "03-07;": from district at offsets 0 to 1, separator
   ''' at 2, to district at 3 to 4 and delimiter at 5. A shorter piece keeps the fields parsed
   ''' before the exception and the defaults for the rest.
   ''' </summary>
   Friend Structure USERSEC_GPP2PTD_N_REC
      Public FROMDistrict As String
      Private DASH As String
      Public TODistrict As String
      Private Delimiter As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 6
      Private Sub SetDefaults()
         FROMDistrict = Nothing
         DASH = "-"
         TODistrict = Nothing
         Delimiter = ";"
      End Sub
      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return

         Try
            FROMDistrict = theString.Substring(0, 2)

            DASH = theString.Substring(2, 1)
            TODistrict = theString.Substring(3, 2)
            Delimiter = theString.Substring(5, 1)
         Catch ex As Exception

         End Try
      End Sub
   End Structure

   ''' <summary>
   ''' Splits a reply into 6-character entries. Like USERSEC_GPFL_DI_NN, it starts Records with one
   ''' default element, so an all-empty split still leaves one entry whose districts are Nothing.
   ''' </summary>
   Friend Structure USERSEC_GPP2PTD_N
      Public Records() As USERSEC_GPP2PTD_N_REC
      Private Sub SetDefaults()
         Records = Nothing
      End Sub
      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return

         Dim theArray() As String = SplitStringIntoFixedSizeStringArray(theString, USERSEC_GPP2PTD_N_REC.BUFFERSIZE)
         If theArray Is Nothing Then Return
         Dim iR As Integer = 0
         ReDim Records(iR)
         Dim theRec As USERSEC_GPP2PTD_N_REC
         For Each str As String In theArray
            If String.IsNullOrEmpty(str) Then Continue For
            theRec = New USERSEC_GPP2PTD_N_REC
            theRec.FromString(str)
            ReDim Preserve Records(iR)
            Records(iR) = theRec
            iR += 1
         Next
      End Sub
      ''' <summary>
      ''' Finds the first range that contains a two-digit numeric district, across keys GPP2PTD0 to
      ''' GPP2PTD9; for district 05, an entry 03-07 is returned. Invalid district input returns the
      ''' default record at once. An entry whose bounds do not convert to integers ends the whole
      ''' search with the default record, and an empty reply ends the key walk.
      ''' </summary>
      Public Shared Function GetUSERSEC_GPP2PTD_N_RECFromDist(ByVal theDistrict As String) As USERSEC_GPP2PTD_N_REC
         Dim theDist As Integer

         Dim theRecord As New USERSEC_GPP2PTD_N_REC
         ' FromString(Nothing) only applies the defaults: districts Nothing, separator "-",
         ' delimiter ";".
         theRecord.FromString(Nothing)
         If String.IsNullOrEmpty(theDistrict) Then Return theRecord
         If theDistrict.Length <> 2 Then Return theRecord
         If Not IsNumeric(theDistrict) Then Return theRecord
         theDist = CInt(theDistrict)

         Dim theThing As New USERSEC_GPP2PTD_N
         Dim thePrefix As String
         Dim theKey As String
         For I As Integer = 0 To 9
            thePrefix = I.ToString
            theKey = "GPP2PTD" & thePrefix
            theThing = New USERSEC_GPP2PTD_N
            theThing.FromString(TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(theKey, 1, 70))
            If theThing.Records Is Nothing Then Exit For
            Dim FromDistrict As Integer
            Dim ToDistrict As Integer
            For Each rec As USERSEC_GPP2PTD_N_REC In theThing.Records
               Try
                  FromDistrict = CInt(rec.FROMDistrict)
               Catch ex As Exception
                  Return (theRecord)
               End Try
               Try
                  ToDistrict = CInt(rec.TODistrict)
               Catch ex As Exception
                  Return (theRecord)
               End Try
               ' Inclusive at both ends, so a reversed range such as 07-03 matches no district.
               If theDist >= FromDistrict AndAlso theDist <= ToDistrict Then
                  theRecord = rec
                  Return theRecord
               End If
            Next
         Next
         Return theRecord
      End Function
   End Structure

   ''' <summary>
   ''' Eight single-character settings. The two write flags are kept as text and default to N. The
   ''' three log-when flags are True for Y or a space, so an unset position means log. The last
   ''' three are True only for Y.
   ''' </summary>
   Friend Structure USERSEC_PPNCLOG
      Public WriteNameHistFlag As String
      Public WriteCommentFlag As String
      Public LogWhenLastNameChanges As Boolean
      Public LogWhenFirstNameChanges As Boolean
      Public LogWhenMiddleInitChanges As Boolean
      Public AllowNameHistoryChanges As Boolean
      Public AllowFutureLastUseDate As Boolean
      Public DefaultAnswer As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 8
      Public Sub FromString(ByVal theString As String)
         If String.IsNullOrEmpty(theString) Then Return
         If theString.Length < 1 Then Return

         WriteNameHistFlag = "N"
         WriteCommentFlag = "N"
         ' A string shorter than eight characters throws part-way through. Fields read before that
         ' point keep their new values, and the rest keep whatever they held before.
         Try
            WriteNameHistFlag = theString.Substring(0, 1)
            WriteCommentFlag = theString.Substring(1, 1)
            Dim tmp As String = theString.Substring(2, 1)
            LogWhenLastNameChanges = tmp = "Y" Or tmp = Space(1)
            tmp = theString.Substring(3, 1)
            LogWhenFirstNameChanges = tmp = "Y" Or tmp = Space(1)
            tmp = theString.Substring(4, 1)
            LogWhenMiddleInitChanges = tmp = "Y" Or tmp = Space(1)
            tmp = theString.Substring(5, 1)
            AllowNameHistoryChanges = tmp = "Y"
            tmp = theString.Substring(6, 1)
            AllowFutureLastUseDate = tmp = "Y"
            tmp = theString.Substring(7, 1)
            DefaultAnswer = tmp = "Y"
         Catch ex As Exception
         End Try
      End Sub
   End Structure

   ''' PP/GRP/DEF (Manage Benefit Groups Valid Values)
   Friend Structure USERSEC_PPGRPDEF
      Private _validGroupCodes() As String
      Private _allowAll As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 10
      ''' <summary>
      ''' Trims the reply, keeps at most its first ten characters, and treats each character as one
      ''' allowed group code, so "ABC" allows A, B and C. The padding added by Initialize is trimmed
      ''' away, and leading blanks are too, so code positions are not fixed. An empty or all-blank
      ''' reply leaves allow-all on.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         _validGroupCodes = Nothing
         _allowAll = True
         If String.IsNullOrEmpty(theString) Then Exit Sub
         theString = Trim(theString)
         If theString.Length = 0 Then Exit Sub
         If theString.Length >= BUFFERSIZE Then
            _validGroupCodes = SplitStringIntoFixedSizeStringArray(theString.Substring(0, BUFFERSIZE), 1)
         Else
            _validGroupCodes = SplitStringIntoFixedSizeStringArray(theString, 1)
         End If
         _allowAll = _validGroupCodes Is Nothing
      End Sub
      ''' <summary>
      ''' Exact, case-sensitive match of the whole code against each single-character entry. No
      ''' match reaches End Function and returns False.
      ''' </summary>
      Friend Function IsValidGroup(ByVal theGroupCode As String) As Boolean
         If _allowAll Then Return True
         For Each groupCode As String In _validGroupCodes
            If groupCode = theGroupCode Then
               Return True
            End If
         Next
      End Function

      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PPGRPDEF", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub

      Public ReadOnly Property AllowAll() As Boolean
         Get
            Return _allowAll
         End Get
      End Property
   End Structure

   ''' PP/GRP/ACC (Benefit Groups Valid Values)
   Friend Structure USERSEC_PPGRPACC
      Private _validGroupCodes() As String
      Private _allowAll As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 10
      Public Sub FromString(ByVal theString As String)
         _validGroupCodes = Nothing
         _allowAll = True
         If String.IsNullOrEmpty(theString) Then Exit Sub
         theString = Trim(theString)
         If theString.Length = 0 Then Exit Sub
         ' The only difference from the group-definition reader: a reply that starts with @ after
         ' trimming also leaves allow-all on.
         If theString.Substring(0, 1) = "@" Then Exit Sub
         If theString.Length >= BUFFERSIZE Then
            _validGroupCodes = SplitStringIntoFixedSizeStringArray(theString.Substring(0, BUFFERSIZE), 1)
         Else
            _validGroupCodes = SplitStringIntoFixedSizeStringArray(theString, 1)
         End If
         _allowAll = _validGroupCodes Is Nothing
      End Sub
      Friend Function IsValidGroup(ByVal theGroupCode As String) As Boolean
         If _allowAll Then Return True
         For Each groupCode As String In _validGroupCodes
            If groupCode = theGroupCode Then
               Return True
            End If
         Next
      End Function

      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PPGRPACC", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub

      Public ReadOnly Property AllowAll() As Boolean
         Get
            Return _allowAll
         End Get
      End Property
   End Structure

   ''' <summary>
   ''' Allowed single-character codes, defaulting to the characters of DEFAULTVALUESTRING until a
   ''' non-blank reply replaces them.
   ''' </summary>
   Friend Structure USERSEC_PP02MAAL
      Private _validCodes() As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 50
      Public Shared ReadOnly DEFAULTVALUESTRING As String = "0123456789A"
      ''' <summary>
      ''' The trimmed reply replaces the defaults, one code per character. A reply shorter than 50
      ''' characters after trimming is used whole, while one of 50 or more keeps only its first ten
      ''' characters. A reply "135" gives the codes 1, 3 and 5.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         _validCodes = SplitStringIntoFixedSizeStringArray(DEFAULTVALUESTRING, 1)
         If String.IsNullOrEmpty(theString) Then Exit Sub
         theString = Trim(theString)
         If theString.Length = 0 Then Exit Sub
         If theString.Length >= BUFFERSIZE Then
            _validCodes = SplitStringIntoFixedSizeStringArray(theString.Substring(0, 10), 1)
         Else
            _validCodes = SplitStringIntoFixedSizeStringArray(theString, 1)
         End If
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02MAAL", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      ''' <summary>
      ''' Compares against each code exactly. No match returns the Boolean default, False.
      ''' </summary>
      Friend Function IsValidCode(ByVal theCode As String) As Boolean
         For Each validCode As String In _validCodes
            If validCode = theCode Then
               Return True
            End If
         Next
      End Function
   End Structure
   ''' PP/02/MABL (Benefit Letter Values)
   Friend Structure USERSEC_PP02MABL
      Private _validCodes() As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 50
      Public Shared ReadOnly DEFAULTVALUESTRING As String = "123456789ABC"
      ''' <summary>
      ''' Follows the same rules as USERSEC_PP02MAAL, with its own default list taken from
      ''' DEFAULTVALUESTRING.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         _validCodes = SplitStringIntoFixedSizeStringArray(DEFAULTVALUESTRING, 1)
         If String.IsNullOrEmpty(theString) Then Exit Sub
         theString = Trim(theString)
         If theString.Length = 0 Then Exit Sub
         If theString.Length >= BUFFERSIZE Then
            _validCodes = SplitStringIntoFixedSizeStringArray(theString.Substring(0, 10), 1)
         Else
            _validCodes = SplitStringIntoFixedSizeStringArray(theString, 1)
         End If
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02MABL", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      Friend Function IsValidCode(ByVal theCode As String) As Boolean
         For Each validCode As String In _validCodes
            If validCode = theCode Then
               Return True
            End If
         Next
      End Function
   End Structure


   ''' PP/02/MACL
   Friend Structure USERSEC_PP02MACL
      Private _validCodes() As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 50
      Public Shared ReadOnly DEFAULTVALUESTRING As String = "1234567"
      ''' <summary>
      ''' Follows the same rules as USERSEC_PP02MAAL, with its own default list taken from
      ''' DEFAULTVALUESTRING.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         _validCodes = SplitStringIntoFixedSizeStringArray(DEFAULTVALUESTRING, 1)
         If String.IsNullOrEmpty(theString) Then Exit Sub
         theString = Trim(theString)
         If theString.Length = 0 Then Exit Sub
         If theString.Length >= BUFFERSIZE Then
            _validCodes = SplitStringIntoFixedSizeStringArray(theString.Substring(0, 10), 1)
         Else
            _validCodes = SplitStringIntoFixedSizeStringArray(theString, 1)
         End If
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02MACL", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      Friend Function IsValidCode(ByVal theCode As String) As Boolean
         For Each validCode As String In _validCodes
            If validCode = theCode Then
               Return True
            End If
         Next
      End Function
   End Structure

   ''' PP/02/MAMD (Benefit Configuration Group)
   Friend Structure USERSEC_PP02MAMD
      Private _value As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 6
      Public Shared ReadOnly DEFAULTVALUESTRING As String = "Misc"
      ''' <summary>
      ''' The value is the first six characters of the trimmed reply, trimmed again, or the default
      ''' Misc when the reply is blank. "AB" gives "AB", and "ABCDEFGH" gives "ABCDEF".
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         _value = DEFAULTVALUESTRING
         If String.IsNullOrEmpty(theString) Then Exit Sub
         theString = Trim(theString)
         If theString.Length = 0 Then Exit Sub

         If theString.Length >= BUFFERSIZE Then
            _value = Trim(theString.Substring(0, BUFFERSIZE))
         Else
            _value = Trim(theString)
         End If
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02MAMD", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      Public ReadOnly Property Value() As String
         Get
            Return _value
         End Get
      End Property
   End Structure


   ''' PP/02/MARC (Config Screen for record code values).
   Friend Structure USERSEC_PP02MARC_REC
      ''' <summary>
      ''' One 5-character code range: a two-digit from code at offsets 0 to 1 and a two-digit to
      ''' code at 2 to 3. Offset 4 is not read.
      ''' </summary>
      Public FROMCode As String
      Public TOCode As String
      Private RFU As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 5

      Private Sub SetDefaults()
         FROMCode = Nothing
         TOCode = Nothing
         RFU = Nothing
      End Sub

      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Exit Sub
         Try
            FROMCode = theString.Substring(0, 2)
            TOCode = theString.Substring(2, 2)
         Catch ex As Exception
         End Try
      End Sub
   End Structure

   Friend Structure USERSEC_PP02MARC
      Public Records() As USERSEC_PP02MARC_REC
      Private _isAllAllowed As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 50
      Private Sub SetDefaults()
         Records = Nothing
         _isAllAllowed = True
      End Sub
      ''' <summary>
      ''' Caps the reply at 50 characters, which gives at most ten 5-character ranges, skips blank
      ''' pieces, and turns allow-all off once any range is kept.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return

         If theString.Length > USERSEC_PP02MARC.BUFFERSIZE Then
            theString = theString.Substring(0, USERSEC_PP02MARC.BUFFERSIZE)
         End If

         Dim theArray() As String = SplitStringIntoFixedSizeStringArray(theString, USERSEC_PP02MARC_REC.BUFFERSIZE)
         If theArray Is Nothing Then Return
         Dim iR As Integer = 0
         Records = Nothing
         Dim theRec As USERSEC_PP02MARC_REC
         For Each str As String In theArray
            If String.IsNullOrEmpty(Trim(str)) Then Continue For

            theRec = New USERSEC_PP02MARC_REC
            theRec.FromString(str)

            ReDim Preserve Records(iR)
            Records(iR) = theRec
            iR += 1
         Next
         _isAllAllowed = (Records Is Nothing)
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02MARC", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      Public ReadOnly Property IsAllAllowed() As Boolean
         Get
            Return _isAllAllowed
         End Get
      End Property

      ''' <summary>
      ''' Requires exactly two characters that IsNumeric accepts, then checks the inclusive ranges
      ''' numerically, so "05" matches the range 01 to 07. When no range is configured, any such
      ''' code passes. A range whose two bounds do not both convert keeps -1 for the failed bound
      ''' and cannot match a non-negative code.
      ''' </summary>
      Public Function IsValidCode(ByVal theCode As String) As Boolean
         If String.IsNullOrEmpty(theCode) Then Return False
         If Trim(theCode).Length = 0 Then Return False
         If Not IsNumeric(theCode) Then Return (False)
         If theCode.Length <> 2 Then Return (False)
         If _isAllAllowed Then Return True
         If Records Is Nothing Then Return True

         Dim theNumber As Integer = CInt(theCode)
         Dim FromNumber As Integer
         Dim ToNumber As Integer
         For Each record As USERSEC_PP02MARC_REC In Records
            FromNumber = -1
            ToNumber = -1
            Try
               FromNumber = CInt(record.FROMCode)
               ToNumber = CInt(record.TOCode)
            Catch ex As Exception
            End Try

            If theNumber >= FromNumber AndAlso theNumber <= ToNumber Then Return True
         Next
      End Function
   End Structure
   ''' New PP/2/MAPFH (Configuration Screen for Added Phone Types)
   Friend Structure USERSEC_PP2MAPFH_REC
      ''' <summary>
      ''' One 10-character phone type: code at offset 0, offset 1 skipped, and the description from
      ''' offset 2 to the end of the piece.
      ''' </summary>
      Public PhoneTypeCode As String
      Private RFU1 As String
      Public PhoneTypeDescription As String
      Private RFU2 As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 10

      Private Sub SetDefaults()
         PhoneTypeCode = Nothing
         RFU1 = Nothing
         PhoneTypeDescription = Nothing
         RFU2 = Nothing
      End Sub

      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return
         Try
            PhoneTypeCode = theString.Substring(0, 1)
            PhoneTypeDescription = theString.Substring(2)
         Catch ex As Exception
         End Try
      End Sub
   End Structure

   Friend Structure USERSEC_PP2MAPFH
      Public Records() As USERSEC_PP2MAPFH_REC
      Private _isAllAllowed As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 60
      Private Sub SetDefaults()
         Records = Nothing
         _isAllAllowed = True
      End Sub
      ''' <summary>
      ''' Caps the reply at 60 characters, so at most six entries. Blank pieces are skipped, and
      ''' allow-all ends up True only when no entry is kept.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return
         If theString.Length > USERSEC_PP2MAPFH.BUFFERSIZE Then theString = theString.Substring(0, USERSEC_PP2MAPFH.BUFFERSIZE)

         Dim theArray() As String = SplitStringIntoFixedSizeStringArray(theString, USERSEC_PP2MAPFH_REC.BUFFERSIZE)
         If theArray Is Nothing Then Return
         Dim iR As Integer = 0
         Records = Nothing
         Dim theRec As USERSEC_PP2MAPFH_REC
         For Each str As String In theArray
            If String.IsNullOrEmpty(str) Then Continue For
            If Trim(str).Length = 0 Then Continue For

            theRec = New USERSEC_PP2MAPFH_REC
            theRec.FromString(str)
            _isAllAllowed = False
            ReDim Preserve Records(iR)
            Records(iR) = theRec
            iR += 1
         Next
         _isAllAllowed = (Records Is Nothing)
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP2MAPFH", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      Public ReadOnly Property IsAllAllowed() As Boolean
         Get
            Return _isAllAllowed
         End Get
      End Property

      ''' <summary>
      ''' Accepts one non-blank character and compares it case-insensitively with each entry's code.
      ''' With no entries, every such character passes.
      ''' </summary>
      Public Function IsValidCode(ByVal theCode As String) As Boolean
         If String.IsNullOrEmpty(theCode) Then Return False
         If Trim(theCode).Length = 0 Then Return False
         If theCode.Length <> 1 Then Return (False)
         If _isAllAllowed Then Return True
         If Records Is Nothing Then Return True
         For Each record As USERSEC_PP2MAPFH_REC In Records
            If record.PhoneTypeCode Is Nothing Then Continue For
            If record.PhoneTypeCode.ToUpper = theCode.ToUpper Then
               Return True
            End If
         Next
      End Function
   End Structure
   ''' New PP/2/MAPFW (Configuration Screen for Added Phone Types)
   Friend Structure USERSEC_PP2MAPFW_REC
      ''' <summary>
      ''' Same layout as USERSEC_PP2MAPFH_REC: code at offset 0 and description from offset 2.
      ''' </summary>
      Public PhoneTypeCode As String
      Private RFU1 As String
      Public PhoneTypeDescription As String
      Private RFU2 As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 10

      Private Sub SetDefaults()
         PhoneTypeCode = Nothing
         RFU1 = Nothing
         PhoneTypeDescription = Nothing
         RFU2 = Nothing
      End Sub

      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return
         Try
            PhoneTypeCode = theString.Substring(0, 1)
            PhoneTypeDescription = theString.Substring(2)
         Catch ex As Exception
         End Try
      End Sub
   End Structure
   ''' <summary>
   ''' Same parsing and checks as USERSEC_PP2MAPFH, read from key PP2MAPFW.
   ''' </summary>
   Friend Structure USERSEC_PP2MAPFW
      Public Records() As USERSEC_PP2MAPFW_REC
      Private _isAllAllowed As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 60
      Private Sub SetDefaults()
         Records = Nothing
         _isAllAllowed = True
      End Sub
      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return
         If theString.Length > USERSEC_PP2MAPFW.BUFFERSIZE Then theString = theString.Substring(0, USERSEC_PP2MAPFW.BUFFERSIZE)

         Dim theArray() As String = SplitStringIntoFixedSizeStringArray(theString, USERSEC_PP2MAPFW_REC.BUFFERSIZE)
         If theArray Is Nothing Then Return
         Dim iR As Integer = 0
         Records = Nothing
         Dim theRec As USERSEC_PP2MAPFW_REC
         For Each str As String In theArray
            If String.IsNullOrEmpty(str) Then Continue For
            If Trim(str).Length = 0 Then Continue For
            theRec = New USERSEC_PP2MAPFW_REC
            theRec.FromString(str)
            _isAllAllowed = False
            ReDim Preserve Records(iR)
            Records(iR) = theRec
            iR += 1
         Next
         _isAllAllowed = (Records Is Nothing)
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP2MAPFW", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      Public ReadOnly Property IsAllAllowed() As Boolean
         Get
            Return _isAllAllowed
         End Get
      End Property

      Public Function IsValidCode(ByVal theCode As String) As Boolean
         If String.IsNullOrEmpty(theCode) Then Return False
         If Trim(theCode).Length = 0 Then Return False
         If theCode.Length <> 1 Then Return (False)
         If _isAllAllowed Then Return True
         If Records Is Nothing Then Return True
         For Each record As USERSEC_PP2MAPFW_REC In Records
            If record.PhoneTypeCode Is Nothing Then Continue For
            If record.PhoneTypeCode.ToUpper = theCode.ToUpper Then
               Return True
            End If
         Next
      End Function
   End Structure

   ''' <summary>
   ''' One 40-character field option: an 8-character field name, a 2-character entry option and a
   ''' 30-character preset value.
   ''' </summary>
   Friend Structure USERSEC_MAFO_DI_NO_REC
      Public FieldName As String
      Public FieldEntryOption As String
      Public PresetValue As String
      Private _allowAll As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 40
      Public Sub SetDefaults()
         FieldName = Nothing
         FieldEntryOption = Nothing
         PresetValue = Nothing
         _allowAll = True
      End Sub
      ''' <summary>
      ''' Any non-empty input turns AllowAll off, even if it is too short to parse fully. A
      ''' 20-character string keeps the name and option but leaves PresetValue Nothing, because
      ''' Substring(10, 30) throws.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString) Then Return
         Try
            _allowAll = False
            FieldName = theString.Substring(0, 8)
            FieldEntryOption = theString.Substring(8, 2)
            PresetValue = theString.Substring(10, 30)
         Catch ex As Exception
         End Try
      End Sub
      Public ReadOnly Property AllowAll() As Boolean
         Get
            Return _allowAll
         End Get
      End Property
   End Structure
   ''' <summary>
   ''' Maps each name in ApplicableFields to the field-option record configured for one district,
   ''' falling back to the records stored under district 00.
   ''' </summary>
   Friend Structure USERSEC_MAFO_DI_NN
      Private _District As String
      ''' <summary>
      ''' Keyed by the 8-character padded names in ApplicableFields. Rebuilt only when
      ''' InitializeForDistrict receives a valid district.
      ''' </summary>
      Private _Records As Dictionary(Of String, USERSEC_MAFO_DI_NO_REC)
      ''' <summary>
      ''' The actual fields that this Structure concerns itself with
      ''' </summary>
      Public Shared ReadOnly ApplicableFields() As String = {"STREET  ", _
                                                             "ADRXXX  ", _
                                                             "CITY    ", _
                                                             "STATE   ", _
                                                             "ZIP     ", _
                                                             "PHONEXXX", _
                                                             "HIREDT  ", _
                                                             "BIRTHDT ", _
                                                             "EMPTYPE ", _
                                                             "SEX     ", _
                                                             "ETHNIC  "}

      ''' <summary>
      ''' Collects records from keys MAFO plus the district plus 01 to 99, then from MAFO00 plus 01
      ''' to 99; each walk ends at the first blank reply. For each applicable field it takes the
      ''' first district record whose FieldName contains the padded name. The 00 records are
      ''' searched only when the district returned no records at all. A field with no match maps to
      ''' a record after SetDefaults, with AllowAll True.
      ''' </summary>
      Public Sub InitializeForDistrict(ByVal theDistrict As String)
         If String.IsNullOrEmpty(theDistrict) Then
            _District = Nothing
            Return
         End If
         ' An invalid district clears _District but leaves _Records as it was.
         If theDistrict.Length <> 2 Then
            _District = Nothing
            Return
         End If

         _District = theDistrict
         _Records = New Dictionary(Of String, USERSEC_MAFO_DI_NO_REC)

         Dim firstArray() As USERSEC_MAFO_DI_NO_REC = Nothing
         Dim secondArray() As USERSEC_MAFO_DI_NO_REC = Nothing
         Dim j As Integer = 0
         For I = 1 To 99
            Dim sufix As String = Format(I, "00")
            Dim customKey As String = "MAFO" & theDistrict & sufix

            Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(customKey, 1, 70)

            If String.IsNullOrEmpty(reply) Then Exit For
            If Trim(reply).Length = 0 Then Exit For

            Dim theRec As New USERSEC_MAFO_DI_NO_REC
            theRec.FromString(reply)
            ReDim Preserve firstArray(j)
            firstArray(j) = theRec
            j += 1

         Next

         j = 0
         For I = 1 To 99
            Dim sufix As String = Format(I, "00")
            Dim customKey As String = "MAFO" & "00" & sufix
            Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(customKey, 1, 70)
            If String.IsNullOrEmpty(reply) Then Exit For
            If Trim(reply).Length = 0 Then Exit For

            Dim theRec As New USERSEC_MAFO_DI_NO_REC
            theRec.FromString(reply)
            ReDim Preserve secondArray(j)
            secondArray(j) = theRec
            j += 1

         Next
         Dim aField As String
         Dim aRec As USERSEC_MAFO_DI_NO_REC
         For Each aField In ApplicableFields
            aRec = New USERSEC_MAFO_DI_NO_REC
            aRec.SetDefaults()
            'Now loookfor the field in district specific first 
            'The ALL district specific come up with repeated records and hence we have to be especially careful
            If Not firstArray Is Nothing Then
               'atleast this has a proper field name for the firstArray
               For S As Integer = 0 To UBound(firstArray)
                  If String.IsNullOrEmpty(firstArray(S).FieldName) Then Continue For
                  ' Stored names are cut to eight characters and the applicable names are eight
                  ' characters long, so Contains succeeds here only on an exact match.
                  If firstArray(S).FieldName.Contains(aField) Then
                     'We found a field
                     aRec = firstArray(S)
                     Exit For
                  End If
               Next
            Else
               'However if this is for ALL districts firstArray is Nothing
               If Not secondArray Is Nothing Then
                  'So Check the secondArray
                  For S As Integer = 0 To UBound(secondArray)
                     If Not String.IsNullOrEmpty(aRec.FieldName) Then Exit For
                     If String.IsNullOrEmpty(secondArray(S).FieldName) Then Continue For
                     If secondArray(S).FieldName.Contains(aField) Then
                        'We found a field
                        aRec = secondArray(S)
                        Exit For
                     End If
                  Next
               End If
            End If
            'If we found a match then use it for populating the dictionary
            'If we did not then this is a default record
            _Records.Add(aField, aRec)
         Next
      End Sub

      Public ReadOnly Property Records() As Dictionary(Of String, USERSEC_MAFO_DI_NO_REC)
         Get
            Return _Records
         End Get
      End Property

      ReadOnly Property District() As String
         Get
            Return _District
         End Get
      End Property

      ''' <summary>
      ''' Normalizes the field name to eight characters, reloads the district's records with a full
      ''' key walk on every call, and returns the mapped record. Bad district or field input, or a
      ''' name outside ApplicableFields, returns a new record whose AllowAll is False. An applicable
      ''' field with nothing configured returns a record with AllowAll True.
      ''' </summary>
      Public Function GetForDistrictFieldName(ByVal theDistrict As String, ByVal theFieldName As String) As USERSEC_MAFO_DI_NO_REC
         Dim theReturn As New USERSEC_MAFO_DI_NO_REC
         If String.IsNullOrEmpty(theDistrict) Then Return theReturn
         If theDistrict.Length <> 2 Then Return theReturn
         If String.IsNullOrEmpty(theFieldName) Then Return theReturn
         If Trim(theFieldName).Length = 0 Then Return theReturn
         ' Names longer than eight characters after trimming are cut to the first eight characters
         ' of the untrimmed input. Shorter ones go through GetFixedLengthString with width 8 and a
         ' space filler, to line up with keys such as "CITY    ".
         If Trim(theFieldName).Length > 8 Then
            theFieldName = theFieldName.Substring(0, 8)
         Else
            theFieldName = CoreRoutines.GetFixedLengthString(theFieldName, 8, Space(1), True)
         End If
         InitializeForDistrict(theDistrict)
         If Not _Records Is Nothing Then
            If _Records.ContainsKey(theFieldName) Then
               theReturn = _Records(theFieldName)
            End If
         End If
         Return theReturn
      End Function

   End Structure
   ''' PPSECADD (Add Employee)
   Friend Structure USERSEC_PPSECADD
      Private _value As String
      ''' <summary>
      ''' Private and called from both public methods, so every call makes a fresh request.
      ''' </summary>
      Private Sub Initialize()
         _value = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PPSECADD", 1, 70).PadRight(50, " "c)
      End Sub
      Public Function GetValue() As String
         Initialize()
         Return _value
      End Function
      ''' <summary>
      ''' A blank setting, or W in any case, allows adding. Any other value forbids it.
      ''' </summary>
      Public Function IsAddEmployeeAllowed() As Boolean
         Dim allowed As Boolean = True
         Initialize()
         Dim v As String = Trim(_value)
         If Not String.IsNullOrEmpty(v) Then
            If v.ToUpper <> "W" Then allowed = False
         End If
         Return allowed
      End Function
   End Structure

   ''' HREMADD (Add Employee)
   Friend Structure USERSEC_HREMADD
      Private _DataFormIDs() As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 60
      Private Sub SetDefaults()
         ReDim _DataFormIDs(0)
         _DataFormIDs(0) = "MA "
      End Sub
      ''' <summary>
      ''' Trims the reply and appends its 3-character pieces after the fixed first entry, so
      ''' "ABCDEF" gives "MA ", "ABC", "DEF". A blank reply leaves only the first entry.
      ''' </summary>
      Private Sub FromString(ByVal theString As String)
         SetDefaults()
         theString = Trim(theString)
         If String.IsNullOrEmpty(theString) Then Exit Sub
         Dim theData() As String = SplitStringIntoFixedSizeStringArray(theString, 3)
         If theData Is Nothing Then Exit Sub
         If theData.Length = 0 Then Exit Sub
         ' Entries are stored from slot 1, so slot 0 of DataFormIDs always holds "MA ".
         For I As Integer = 0 To theData.Length - 1
            ReDim Preserve _DataFormIDs(I + 1)
            _DataFormIDs(I + 1) = theData(I)
         Next
      End Sub
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("HREMADD", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub
      Public ReadOnly Property DataFormIDs() As String()
         Get
            Return _DataFormIDs
         End Get
      End Property
   End Structure

   ''' PPD/PP02/DE - Institutions
   Friend Structure USERSEC_PP02DE
      ''' <summary>
      ''' Shared across all calls. _IsSearching is True from the moment the request is sent until a
      ''' reply or timeout arrives, and _IsProcessing while the reply is parsed. Either one makes
      ''' GetForDistrict refuse a new request.
      ''' </summary>
      Private Shared _IsSearching As Boolean
      Private Shared _IsProcessing As Boolean
      ''' <summary>
      ''' Shared slot that the reply handler fills and that GetForDistrict returns once its wait
      ''' loops end.
      ''' </summary>
      Private Shared _getForDistrictResult As USERSEC_PP02DE

      Public DefaultCity As String
      Public DefaultState As String
      Public DefaultZipCode As String
      Public DefaultAreaCode As String
      Public DefaultEthnicCode As String
      Public DefaultEmployeeTypeCode As String
      Public DefaultRestrictAddressFlag As Boolean
      Public DefaultRestrictPhoneFlag As Boolean
      Public DefaultFringeFlag As Boolean
      Public DefaultHandicappedFlag As Boolean
      Public DefaultVeteranFlag As Boolean
      Public DefaultCitizenOfCountryFlag As String
      Public DefaultLangaugeCodeFlag As String
      Public DefaultLoyaltyOathFlag As Boolean
      Private RFU As String
      Public Shared ReadOnly BUFFERSIZE As Integer = 50

      ''' <summary>
      ''' Only these six fields get defaults. The text fields other than DefaultState stay Nothing
      ''' unless the reply supplies them.
      ''' </summary>
      Private Sub SetDefaults()
         DefaultState = "CA"
         DefaultRestrictAddressFlag = False
         DefaultRestrictPhoneFlag = False
         DefaultFringeFlag = False
         DefaultHandicappedFlag = False
         DefaultVeteranFlag = False
      End Sub


      ''' <summary>
      ''' Skips the first eight characters, the width of the district-plus-PP02DE key, and reads at
      ''' most 50 after them: city 0 to 17 trimmed, state 18 to 19, zip 20 to 29, area code 30 to
      ''' 32, ethnic code 33 to 34, employee type 35 to 36, Y flags at 37 to 41 and 46, citizenship
      ''' 42 to 43, language 44 to 45. A reply too short for a position keeps everything parsed
      ''' before it.
      ''' </summary>
      Private Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         If theString.Length < 9 Then Exit Sub
         theString = theString.Substring(8)
         If theString.Length > BUFFERSIZE Then
            theString = theString.Substring(0, BUFFERSIZE)
         End If
         Try
            DefaultCity = Trim(theString.Substring(0, 18))
            Dim tmp As String = Trim(theString.Substring(18, 2))
            ' DefaultState stays CA unless the trimmed state is exactly two characters long.
            If Not String.IsNullOrEmpty(tmp) Then
               If tmp.Length = 2 Then DefaultState = tmp
            End If

            DefaultZipCode = theString.Substring(20, 10)
            DefaultAreaCode = theString.Substring(30, 3)
            DefaultEthnicCode = theString.Substring(33, 2)
            DefaultEmployeeTypeCode = theString.Substring(35, 2)
            DefaultRestrictAddressFlag = IIf(theString.Substring(37, 1).ToUpper = "Y", True, False)
            DefaultRestrictPhoneFlag = IIf(theString.Substring(38, 1).ToUpper = "Y", True, False)
            DefaultFringeFlag = IIf(theString.Substring(39, 1).ToUpper = "Y", True, False)
            DefaultHandicappedFlag = IIf(theString.Substring(40, 1).ToUpper = "Y", True, False)
            DefaultVeteranFlag = IIf(theString.Substring(41, 1).ToUpper = "Y", True, False)
            DefaultCitizenOfCountryFlag = theString.Substring(42, 2)
            DefaultLangaugeCodeFlag = theString.Substring(44, 2)
            DefaultLoyaltyOathFlag = IIf(theString.Substring(46, 1).ToUpper = "Y", True, False)
         Catch ex As Exception
         End Try
      End Sub

      ''' <summary>
      ''' Sends the request for the district plus PP02DE, such as "07PP02DE", through SearchSocket.
      ''' It then blocks the caller, pumping Application.DoEvents until ProcessGetForDistrict or
      ''' HandleTimeout clears the flags. If a request is already in flight, it shows a message box
      ''' and returns Nothing, which for this structure is a default instance with every field empty
      ''' or False.
      ''' </summary>
      Public Shared Function GetForDistrict(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal theDistrict As String) As USERSEC_PP02DE
         If _IsSearching OrElse _IsProcessing Then
            MsgBox("A previous request is being resolved. Current function call will be discarded", MsgBoxStyle.Critical, "Server Busy")
            Return Nothing
         End If

         Dim sb As New Text.StringBuilder(60)
         With sb
            .Append(theDistrict)
            .Append("PP02DE")
         End With
         Dim key As String = sb.ToString()

         ' The callback's caching mode, records and status suppression are set before each
         ' request, and both handlers are attached, so whichever event fires first ends the wait.
         _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
         _SCB.ResetRecords()
         _SCB.SuppressStatus = True
         AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetForDistrict
         AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

         ' Set before sending. On a timeout, the caller gets this empty structure rather than the
         ' result for a previous district.
         _IsSearching = True
         _getForDistrictResult = New USERSEC_PP02DE
         SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
         With SearchSocket

            .SendCommand(New ServerCommandInfo(SearchSocket.TaskInfo, _
                            "03", _
                            "01", _
                            "00", "N", key))
         End With

         ' DoEvents keeps the interface responsive during the wait, and that is why the busy flags
         ' exist: code run from the interface during the wait can call GetForDistrict again.
         Do While _IsSearching
            Application.DoEvents()
         Loop
         ' The second loop covers the window where the handler has cleared _IsSearching but is
         ' still parsing the reply.
         Do While _IsProcessing
            Application.DoEvents()
         Loop

         Return _getForDistrictResult
      End Function

      ''' <summary>
      ''' Detaches both handlers, so the next call does not register them twice, then clears both
      ''' flags to release the wait loops. The result stays the empty structure set before sending.
      ''' </summary>
      Private Shared Sub HandleTimeout(sender As Object)
         Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetForDistrict
         Catch ex As Exception
         End Try

         Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
         Catch ex As Exception
         End Try
         _IsSearching = False
         _IsProcessing = False
      End Sub

      ''' <summary>
      ''' Detaches both handlers first, then sets _IsProcessing before clearing _IsSearching, so the
      ''' waiting loop in GetForDistrict moves straight into its second loop and cannot return
      ''' before parsing ends. The reply is the first cached record, or Nothing when that slot is
      ''' empty, and Nothing parses to the SetDefaults values.
      ''' </summary>
      Private Shared Sub ProcessGetForDistrict(sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
         RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetForDistrict
         RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
         _IsProcessing = True
         _IsSearching = False

         Dim reply As String

         With _SCB
            If .Records(LBound(.Records)) Is Nothing Then
               reply = Nothing
            Else
               reply = CStr(.Records(0))
            End If
         End With   ' With _SCB
         Application.DoEvents()

         _getForDistrictResult = New USERSEC_PP02DE
         _getForDistrictResult.FromString(reply)

         _IsProcessing = False
      End Sub

   End Structure
   ''' PPSECXSSN (Change Employee SSN)
   Friend Structure USERSEC_PPSECXSSN
      Private _value As String
      Private Sub Initialize()
         _value = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PPSECXSSN", 1, 70).PadRight(50, " "c)
      End Sub
      Public Function GetValue() As String
         Initialize()
         Return _value
      End Function
      ''' <summary>
      ''' The default is the opposite of USERSEC_PPSECADD: only W, in any case, allows the change,
      ''' and a blank setting forbids it.
      ''' </summary>
      Public Function IsSSNChangeAllowed() As Boolean
         Dim allowed As Boolean = False
         Initialize()
         Dim v As String = Trim(_value)
         If Not String.IsNullOrEmpty(v) Then
            If v.ToUpper = "W" Then allowed = True
         End If
         Return allowed
      End Function
   End Structure

   ''' APUPDT	Vendor (New)
   Friend Structure USERSEC_APUPDT
      Public CanAccessAPD As Boolean
      Public CanAccessCU As String
      Public CanSetupAPD As String
      Public CanChangeAPDABANumber As String
      Public CanChangeAPDAccountNumber As String
      Public CanChangeAPDHoldStatus As Boolean
      Public Shared ReadOnly BUFFERSIZE As Integer = 6
      ''' <summary>
      ''' Lets a caller parse the record stored under any key. The reply is not padded here, because
      ''' FromString pads or cuts it to six characters itself.
      ''' </summary>
      Public Sub New(ByVal key As String)
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(key, 1, 70)
         FromString(reply)
      End Sub

      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("APUPDT", 1, 70).PadRight(50, " "c)
         FromString(reply)
      End Sub

      ''' <summary>
      ''' Upper-cases first, so y counts as Y. Six positions: Y at offset 0 gives APD access; offset
      ''' 1 is the CU code, X when blank; offset 2 must be a digit from 0 to 6, otherwise 0; offsets
      ''' 3 and 4 are kept as text; Y at offset 5 allows hold-status changes. "ya3nny" gives access
      ''' True, CU "A", setup "3" and hold True.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         CanAccessAPD = False
         CanSetupAPD = "0"
         CanAccessCU = "X"
         theString = theString.ToUpper
         If String.IsNullOrEmpty(theString) Then Exit Sub
         If theString.Length < 1 Then Exit Sub
         If theString.Length > BUFFERSIZE Then theString = theString.Substring(0, BUFFERSIZE)
         If theString.Length < BUFFERSIZE Then theString = theString.PadRight(BUFFERSIZE, " "c)
         Dim theUSERSEC() As Char = theString.ToCharArray
         Try
            CanAccessAPD = theUSERSEC(0) = "Y"

            If CStr(theUSERSEC(1)).Trim = "" Then
               CanAccessCU = "X"
            Else
               CanAccessCU = CStr(theUSERSEC(1))
            End If
            CanSetupAPD = CStr(theUSERSEC(2))
            If "0123456".IndexOf(CanSetupAPD) = -1 Then CanSetupAPD = "0"
            CanChangeAPDABANumber = CStr(theUSERSEC(3))
            CanChangeAPDAccountNumber = CStr(theUSERSEC(4))
            CanChangeAPDHoldStatus = CStr(theUSERSEC(5)) = "Y"
         Catch ex As Exception
         End Try
      End Sub
   End Structure


   ''' PP/02/TC (Third Costing UB) Screen. Have some extended fields.
   Friend Structure USERSEC_PP02TC
      Private _allowUBCheckBox As Boolean
      Private _showRetBaseTextBox As Boolean
      Private _defaultUBValue As Boolean
      Private _allowChangeAccount As Boolean
      Private _allowAddAccount As Boolean
      Private _noOfAccountsToAdd As Integer
      Private _theStringValue As String

      Public Sub Initialize()
         FromString(TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02TC", 1, 70).PadRight(50, " "c))
      End Sub

      Private Sub SetDefaults()
         _allowUBCheckBox = False
         _showRetBaseTextBox = False
         _defaultUBValue = False
         _allowChangeAccount = False
         _allowAddAccount = False
         _noOfAccountsToAdd = 0
      End Sub

      ''' From String
      Private Sub FromString(ByVal theString As String)
         ' Offset 0 is a digit selecting the controls: 1 the UB check box, 2 the base text box, 3
         ' both, and anything else neither. The default UB value is read from offset 1 only for 1
         ' or 3. Offsets 2 and 3 go through HPYesNoToBoolean, and offset 4 is the number of
         ' accounts. A non-digit at offset 0 or 4 throws, and the catch resets every field,
         ' discarding values already set.
         SetDefaults()
         If String.IsNullOrEmpty(theString.Trim()) Then Exit Sub
         If theString.Length < 5 Then Exit Sub
         Try
            Dim x As Integer = CInt(theString.Substring(0, 1))
            If x = 1 Then 'allow ub checkbox
               _allowUBCheckBox = True
            ElseIf x = 2 Then 'show ret base text
               _allowUBCheckBox = False
               _showRetBaseTextBox = True
            ElseIf x = 3 Then 'allow both
               _allowUBCheckBox = True
               _showRetBaseTextBox = True
            End If
            If x = 1 OrElse x = 3 Then _defaultUBValue = HPYesNoToBoolean(theString.Substring(1, 1))
            _allowChangeAccount = HPYesNoToBoolean(theString.Substring(2, 1))
            _allowAddAccount = HPYesNoToBoolean(theString.Substring(3, 1))
            _noOfAccountsToAdd = CInt(theString.Substring(4, 1))
         Catch ex As Exception
            SetDefaults()
         End Try
      End Sub

      ''' Properties
      Public ReadOnly Property AllowAddAccount() As Boolean
         Get
            Return _allowAddAccount
         End Get
      End Property
      Public ReadOnly Property AllowChangeAccount() As Boolean
         Get
            Return _allowChangeAccount
         End Get
      End Property
      Public ReadOnly Property AllowUBCheckBox() As Boolean
         Get
            Return _allowUBCheckBox
         End Get
      End Property
      Public ReadOnly Property DefaultUBValue() As Boolean
         Get
            Return _defaultUBValue
         End Get
      End Property
      Public ReadOnly Property NoOfAccountsToAdd() As Integer
         Get
            Return _noOfAccountsToAdd
         End Get
      End Property
      Public ReadOnly Property ShowRetBaseTextBox() As Boolean
         Get
            Return _showRetBaseTextBox
         End Get
      End Property
      Public ReadOnly Property TheStringValue() As String
         Get
            Return _theStringValue
         End Get
      End Property

      Public Overrides Function ToString() As String
         Return _theStringValue
      End Function
   End Structure

   ''' VDRONO (Volunteer Deduction Read Only)
   Friend Structure USERSEC_VDRONO
      Private _theBuffer As String
      Private _IsReadOnlyVolDed As Boolean
      Private Structure Ranges
         Public BegRange As String
         Public EndRange As String
      End Structure
      Private _Ranges() As Ranges

      ''' <summary>
      ''' Walks keys VDRO01 to VDRO99, stopping at the first blank reply, and adds each reply's
      ''' ranges to _Ranges. _theBuffer ends up holding the last reply read, which after a stop is
      ''' the padded blank one.
      ''' </summary>
      Public Sub Initialize()
         Dim customKey As String
         SetDefaults()
         For i As Integer = 1 To 99
            customKey = "VDRO" & i.ToString.PadLeft(2, "0"c)

            _theBuffer = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(customKey, 1, 70).PadRight(50, " "c)
            If Trim(_theBuffer) = "" Then
               Exit For
            Else
               FromString(_theBuffer)
            End If
         Next

      End Sub

      ''' <summary>
      ''' Leaves one blank range in slot 0. FromString and IsReadOnlyVolDed treat a blank slot 0 as
      ''' meaning no range is loaded.
      ''' </summary>
      Private Sub SetDefaults()
         _theBuffer = Nothing
         _IsReadOnlyVolDed = True
         ReDim Preserve _Ranges(0)
         _Ranges(0).BegRange = ""
         _Ranges(0).EndRange = ""
      End Sub

      ''' <summary>
      ''' Reads up to six 10-character slots, each with a 4-character begin at position i and a
      ''' 4-character end at i + 5, so "1000-1999 " gives 1000 to 1999. The first blank slot ends
      ''' the record, and slots where either bound is not numeric are skipped. The first range kept
      ''' fills the blank slot 0; later ones are appended.
      ''' </summary>
      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         Try
            Dim count As Integer : Dim i As Integer = 1
            Dim j As Integer : j = 1
            Dim strDed1 As String = ""
            Dim strDed2 As String = ""
            count = 0
            j = 1
            Do
               If Trim(Mid(theString, i, 9)) = "" Then Exit Do
               strDed1 = Trim(Mid(theString, i, 4))
               strDed2 = Trim(Mid(theString, i + 5, 4))
               If IsNumeric(strDed1) And IsNumeric(strDed2) Then
                  If Trim(_Ranges(0).BegRange) = "" And Trim(_Ranges(0).EndRange) = "" Then
                     count = 0
                  Else
                     'REDIM proper array size
                     count = UBound(_Ranges) + 1
                     ReDim Preserve _Ranges(count)
                  End If
                  _Ranges(count).BegRange = strDed1
                  _Ranges(count).EndRange = strDed2
               End If

               i = i + 10
               j = j + 1
            Loop While j <= 6
         Catch ex As Exception
            'Do nothing
         End Try
      End Sub

      Friend ReadOnly Property Buffer() As String
         Get
            Return _theBuffer
         End Get
      End Property
      ''' <summary>
      ''' Resets to False, then returns True if the numeric VolDed falls inside any range. Bounds
      ''' and value are compared as strings, so four-digit codes sort the same way as their numbers.
      ''' With no ranges, or a non-numeric value, the result is False.
      ''' </summary>
      Default Friend ReadOnly Property IsReadOnlyVolDed(ByVal VolDed As String) As Boolean
         Get
            Dim Count As Integer = 0

            _IsReadOnlyVolDed = False
            If IsNumeric(VolDed) Then
               If Not Trim(_Ranges(0).BegRange) = "" And Not Trim(_Ranges(0).EndRange) = "" Then 'There are some readonly volunteer deduction ranges
                  For Count = 0 To UBound(_Ranges)
                     Try
                        If VolDed >= _Ranges(Count).BegRange And VolDed <= _Ranges(Count).EndRange Then
                           _IsReadOnlyVolDed = True
                        End If
                     Catch ex As Exception
                     End Try

                  Next
               End If
            End If

            Return _IsReadOnlyVolDed

         End Get
      End Property
   End Structure 'USERSEC_VDRONO

   ''' PP/02/PD	           Directory	Parent 	Report Definitions
   Friend Structure USERSEC_PP02PD
      Private _theBuffer As String
      Private _BMAccess As String
      Private _NEG8XXXX As String
      Private _SortVD As String
      Private _ManageGlobal As String
      Public Sub Initialize()
         SetDefaults()

         _theBuffer = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02PD", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
      End Sub

      Private Sub SetDefaults()
         _theBuffer = Nothing
         _BMAccess = Nothing
         _NEG8XXXX = Nothing
         _SortVD = Nothing
         _ManageGlobal = Nothing
      End Sub

      ''' <summary>
      ''' Four single characters at offsets 0 to 3, kept as text. A blank reply leaves them Nothing.
      ''' </summary>
      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         _theBuffer = theString

         Try
            _BMAccess = theString.Substring(0, 1)
            _NEG8XXXX = theString.Substring(1, 1)
            _SortVD = theString.Substring(2, 1)
            _ManageGlobal = theString.Substring(3, 1)
         Catch ex As Exception
            'Do nothing
         End Try
      End Sub

      Friend ReadOnly Property Buffer() As String
         Get
            Return _theBuffer
         End Get
      End Property

      Friend ReadOnly Property BMAccess() As String
         Get
            Return _BMAccess
         End Get
      End Property

      Friend ReadOnly Property NEG8XXXX() As String
         Get
            Return _NEG8XXXX
         End Get
      End Property

      Friend ReadOnly Property SortVD() As String
         Get
            Return _SortVD
         End Get
      End Property

      Friend ReadOnly Property ManageGlobal() As String
         Get
            Return _ManageGlobal
         End Get
      End Property
   End Structure


   ''' PD/DUPC	         Utility	Directory	Detect Duplicate Checks
   Friend Structure USERSEC_PDDUPC
      Private _theBuffer As String
      Private _CheckType As String
      Private _ErrorLevel As String
      Public Sub Initialize()
         SetDefaults()

         _theBuffer = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PDDUPC", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
      End Sub

      Private Sub SetDefaults()
         _theBuffer = Nothing
         _CheckType = Nothing
         _ErrorLevel = Nothing
      End Sub


      ''' <summary>
      ''' Offset 0 is the check type and offset 1 the error level, both kept as text. A blank reply
      ''' leaves them Nothing.
      ''' </summary>
      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         _theBuffer = theString

         Try
            _CheckType = theString.Substring(0, 1)
            _ErrorLevel = theString.Substring(1, 1)
         Catch ex As Exception
            'Do nothing
         End Try
      End Sub

      Friend ReadOnly Property Buffer() As String
         Get
            Return _theBuffer
         End Get
      End Property

      Friend ReadOnly Property CheckType() As String
         Get
            Return _CheckType
         End Get
      End Property

      Friend ReadOnly Property ErrorLevel() As String
         Get
            Return _ErrorLevel
         End Get
      End Property
   End Structure


   ''' PR/FTE	Context Sensitive	Security	Part-Time Categories
   Friend Structure USERSEC_PRFTE
      Private _FTECodes As String
      Public Sub Initialize()
         Dim reply As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PRFTE", 1, 70)
         reply = reply.PadRight(60, " "c)
         FromString(reply)
      End Sub

      Private Sub SetDefaults()
         Dim d As String = ""
         _FTECodes = d.PadRight(8, " "c)
      End Sub
      ''' <summary>
      ''' The first eight characters of the reply, which was padded to 60. A blank reply keeps the
      ''' eight spaces from SetDefaults.
      ''' </summary>
      Private Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString.Trim) Then Exit Sub
         Try
            _FTECodes = theString.Substring(0, 8)
         Catch ex As Exception
            SetDefaults()
         End Try
      End Sub
      Public ReadOnly Property FTECodes() As String
         Get
            Return _FTECodes
         End Get
      End Property

   End Structure

   Friend Structure USERSEC_PPPCLC
      Private theString As String
      Public Sub Initialize()
         theString = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PPPCLC", 1, 70).PadRight(60, " "c)
         FromString(theString)
      End Sub
      Private Sub SetDefaults()

      End Sub
      ''' <summary>
      ''' The parameter has the same name as the field, so Me.theString is needed to store the first
      ''' 60 characters. A blank reply exits early, leaving the 60 padded spaces that Initialize
      ''' already stored.
      ''' </summary>
      Private Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString.Trim) Then Exit Sub
         Try
            Me.theString = theString.Substring(0, 60)
         Catch ex As Exception
            SetDefaults()
         End Try
      End Sub
      Public ReadOnly Property AsString() As String
         Get
            Return theString
         End Get
      End Property
   End Structure
   Friend Structure USERSEC_PP02PX

      Private _SortPaylineFlag As String
      Private _Unused As String
      Private _CheckMathConsistent As String
      Private _SortAccountClass As String
      Private _AccountClassUnique As String
      Private _AllowDelete As String
      Private _ValidatePosition As String
      Private _AccountClassMissing As String
      Private _LumpUnitsValidate As String
      Private _DefaultRTS As String
      Private _DefaultType As String
      Private _DefaultTypeRM As String
      Private _DefaultTypeRH As String
      Private _DefaultTypeRD As String

      Public Sub Initialize()
         FromString(TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PP02PX", 1, 70).PadRight(60, " "c))
      End Sub

      Private Sub SetDefaults()
         Dim d As String = ""
         _SortPaylineFlag = d.PadRight(1, " "c)
         _Unused = d.PadRight(1, " "c)
         _CheckMathConsistent = d.PadRight(1, " "c)
         _SortAccountClass = d.PadRight(1, " "c)
         _AccountClassUnique = d.PadRight(1, " "c)
         _AllowDelete = d.PadRight(1, " "c)
         _ValidatePosition = d.PadRight(1, " "c)
         _AccountClassMissing = d.PadRight(1, " "c)
         _LumpUnitsValidate = d.PadRight(1, " "c)
         _DefaultRTS = d.PadRight(3, " "c)
         _DefaultType = d.PadRight(3, " "c)
         _DefaultTypeRM = d.PadRight(3, " "c)
         _DefaultTypeRH = d.PadRight(3, " "c)
         _DefaultTypeRD = d.PadRight(3, " "c)
      End Sub
      ''' <summary>
      ''' Nine one-character flags at offsets 0 to 8, then five 3-character type defaults at 9, 12,
      ''' 15, 18 and 21. Initialize pads to 60, so every Substring fits. A blank reply keeps the
      ''' space-filled defaults.
      ''' </summary>
      Private Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString.Trim) Then Exit Sub
         Try
            _SortPaylineFlag = theString.Substring(0, 1)
            _Unused = theString.Substring(1, 1)
            _CheckMathConsistent = theString.Substring(2, 1)
            _SortAccountClass = theString.Substring(3, 1)
            _AccountClassUnique = theString.Substring(4, 1)
            _AllowDelete = theString.Substring(5, 1)
            _ValidatePosition = theString.Substring(6, 1)
            _AccountClassMissing = theString.Substring(7, 1)
            _LumpUnitsValidate = theString.Substring(8, 1)
            _DefaultRTS = theString.Substring(9, 3)
            _DefaultType = theString.Substring(12, 3)
            _DefaultTypeRM = theString.Substring(15, 3)
            _DefaultTypeRH = theString.Substring(18, 3)
            _DefaultTypeRD = theString.Substring(21, 3)
         Catch ex As Exception
            SetDefaults()
         End Try
      End Sub

      Public ReadOnly Property SortPaylineFlag() As String
         Get
            Return _SortPaylineFlag
         End Get
      End Property

      Public ReadOnly Property CheckMathConsistent() As String
         Get
            Return _CheckMathConsistent
         End Get
      End Property

      ''' <summary>
      ''' True only when the trimmed flag is 1.
      ''' </summary>
      Public ReadOnly Property SortAccountClass() As Boolean
         Get
            Try
               If _SortAccountClass.Trim = "1" Then Return True
               Return False
            Catch ex As Exception
               Return False
            End Try
         End Get
      End Property

      Public ReadOnly Property AccountClassUnique() As Boolean
         Get
            Try
               If _AccountClassUnique.Trim = "Y" Then Return True
               Return False
            Catch ex As Exception
               Return False
            End Try
         End Get
      End Property

      ''' <summary>
      ''' Allows deletion unless the flag is N, so a blank flag means allowed.
      ''' </summary>
      Public ReadOnly Property AllowDelete() As Boolean
         Get
            Try
               If _AllowDelete.Trim = "N" Then Return False
               Return True
            Catch ex As Exception
               Return True
            End Try
         End Get
      End Property

      ''' <summary>
      ''' Returns False when the flag is Y and True for anything else, including a blank or an
      ''' unparsed structure whose flag is Nothing.
      ''' </summary>
      Public ReadOnly Property ValidatePosition() As Boolean
         Get
            Try
               If _ValidatePosition.Trim = "Y" Then Return False
               Return True
            Catch ex As Exception
               Return True
            End Try
         End Get
      End Property

      Public ReadOnly Property AccountClassMissing() As String
         Get
            Return _AccountClassMissing
         End Get
      End Property

      Public ReadOnly Property LumpUnitsValidate() As String
         Get
            Return _LumpUnitsValidate
         End Get
      End Property

      Public ReadOnly Property DefaultRTS() As String
         Get
            Return _DefaultRTS
         End Get
      End Property

      ''' <summary>
      ''' For state CA, RetCodeP 0 to 3 picks the RM default, 4 the RH default, 8 the RD default,
      ''' and anything else the general default. Any other state, or a Nothing state that throws,
      ''' gets the general default. ("CA", "4") returns the value at offsets 18 to 20.
      ''' </summary>
      Default Public ReadOnly Property DefaultType(ByVal State As String, ByVal RetCodeP As String) As String
         Get
            Dim RetVal As String
            Try
               If State.Trim = "CA" Then
                  Select Case RetCodeP
                     Case "0", "1", "2", "3"
                        RetVal = _DefaultTypeRM
                     Case "4" : RetVal = _DefaultTypeRH
                     Case "8" : RetVal = _DefaultTypeRD
                     Case Else : RetVal = _DefaultType
                  End Select

               Else
                  RetVal = _DefaultType
               End If
            Catch ex As Exception
               RetVal = _DefaultType
            End Try

            Return RetVal
         End Get
      End Property

   End Structure
   Friend Structure USERSEC_PRMODE
      Private _EnhancedMode As String
      Public Sub Initialize()
         FromString(TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("PRMODE", 1, 70).PadRight(60, " "c))
      End Sub
      Private Sub SetDefaults()
         Dim d As String = ""
         _EnhancedMode = d.PadRight(3, " "c)
      End Sub
      Private Sub FromString(ByVal theString As String)
         SetDefaults()
         If String.IsNullOrEmpty(theString.Trim) Then Exit Sub
         Try
            _EnhancedMode = theString.Substring(0, 3)
         Catch ex As Exception
            SetDefaults()
         End Try
      End Sub
      ''' <summary>
      ''' True when the first three characters, trimmed and upper-cased, are PPO.
      ''' </summary>
      Public ReadOnly Property EnhancedMode() As Boolean
         Get
            Try
               If _EnhancedMode.Trim.ToUpper = "PPO" Then Return True
               Return False
            Catch ex As Exception
               Return False
            End Try
         End Get
      End Property
   End Structure


   ''' RCA/640 (IMPACx Monthly Processing Run)
   Friend Structure USERSEC_RCA640
      Private _theBuffer As String
      Private _DistrictFlag As String
      Private _Initialized As Boolean
      Public ReadOnly Property Initialized() As Boolean
         Get
            Return _Initialized
         End Get
      End Property
      ''' <summary>
      ''' Sets _Initialized after parsing even when the reply is blank, so the lazy properties below
      ''' request the key only once per structure value.
      ''' </summary>
      Public Sub Initialize()
         SetDefaults()
         _theBuffer = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("RCA640", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
         _Initialized = True
      End Sub

      Private Sub SetDefaults()
         _Initialized = False
         _theBuffer = Nothing
         _DistrictFlag = Nothing
      End Sub

      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         _theBuffer = theString

         Try
            _DistrictFlag = theString.Substring(0, 1)
         Catch ex As Exception
            'Do nothing
         End Try
      End Sub

      ''' <summary>
      ''' True unless the flag is 1 or 2, so a blank or unknown flag counts as LogonDistrictOnly.
      ''' </summary>
      Public ReadOnly Property LogonDistrictOnly() As Boolean
         Get
            If Not _Initialized Then Initialize()
            Select Case DistrictFlag
               Case "1", "2"
                  Return False
               Case Else
                  Return True

            End Select
         End Get
      End Property

      Public ReadOnly Property AllDistrictsOnly() As Boolean
         Get
            If Not _Initialized Then Initialize()
            Return DistrictFlag = "1"
         End Get
      End Property

      Public ReadOnly Property AllOrSelectedDistrict() As Boolean
         Get
            If Not _Initialized Then Initialize()
            Return DistrictFlag = "2"
         End Get
      End Property

      Friend ReadOnly Property Buffer() As String
         Get
            If Not _Initialized Then Initialize()
            Return _theBuffer
         End Get
      End Property

      Friend ReadOnly Property DistrictFlag() As String
         Get
            If Not _Initialized Then Initialize()
            Return _DistrictFlag
         End Get
      End Property
   End Structure

   ''' Canned Reports  Multi-District	Report Processing -- Allow Execution Multi-District
   Friend Structure USERSEC_CAPDLXML
      Private _Initialized As Boolean
      Private _theBuffer As String
      Private _CanAccessPrePayroll As Boolean
      Private _CanSelectTest As Boolean
      Private _CanSelectLive As Boolean
      Private _CanChangeDistrict As Boolean
      Public ReadOnly Property CanAccessPrePayroll() As Boolean
         Get
            If Not _Initialized Then Initialize()
            Return _CanAccessPrePayroll
         End Get
      End Property
      Public ReadOnly Property CanSelectTest() As Boolean
         Get
            If Not _Initialized Then Initialize()
            Return _CanSelectTest
         End Get
      End Property
      Public ReadOnly Property CanSelectLive() As Boolean
         Get
            If Not _Initialized Then Initialize()
            Return _CanSelectLive
         End Get
      End Property
      Public ReadOnly Property CanChangeDistrict() As Boolean
         Get
            If Not _Initialized Then Initialize()
            Return _CanChangeDistrict
         End Get
      End Property
      Public ReadOnly Property Initialized() As Boolean
         Get
            Return _Initialized
         End Get
      End Property
      Public Sub Initialize()
         SetDefaults()
         _theBuffer = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC("CAPDLXML", 1, 70).PadRight(50, " "c)
         FromString(_theBuffer)
         _Initialized = True
      End Sub
      Private Sub SetDefaults()
         _Initialized = False
         _theBuffer = Nothing
         _CanAccessPrePayroll = False
         _CanSelectTest = False
         _CanSelectLive = False
         _CanChangeDistrict = False
      End Sub

      ''' <summary>
      ''' Offsets 0 to 3 each grant one permission, and only for an upper-case Y. A blank or missing
      ''' position means False.
      ''' </summary>
      Private Sub FromString(theString As String)
         If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
         _theBuffer = theString

         Try
            _CanAccessPrePayroll = theString.Substring(0, 1) = "Y"
            _CanSelectTest = theString.Substring(1, 1) = "Y"
            _CanSelectLive = theString.Substring(2, 1) = "Y"
            _CanChangeDistrict = theString.Substring(3, 1) = "Y"
         Catch ex As Exception
            'Do nothing
         End Try
      End Sub


      Friend ReadOnly Property Buffer() As String
         Get
            If Not _Initialized Then Initialize()

            Return _theBuffer
         End Get
      End Property
   End Structure


   ''' RACENMXX	       Manage Valid Values	Data 	Race
   ''' Create description groups for a race range
   Friend Structure USERSEC_RACENM
      Private _haveRACENM As Boolean
      Private _NamesOfRaces() As RaceNames
      Private _RecCount As Integer
      ''' <summary>
      ''' Walks keys RACENM01 to RACENM99 by overwriting characters 7 and 8 of the key in place,
      ''' stops at the first blank reply, and accumulates names across all replies.
      ''' </summary>
      Public Sub Initialize()
         SetDefaults()
         Dim racenm_KEY As String = "RACENMXX"
         Dim racenm_REPLY As String
         For PC As Integer = 1 To 99
            Mid$(racenm_KEY, 7, 2) = PC.ToString.PadLeft(2, "0"c)
            racenm_REPLY = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(racenm_KEY, 1, 70).PadRight(60, " "c)
            If racenm_REPLY.Trim = "" Then Exit For
            FromString(racenm_REPLY)
         Next
      End Sub
      Private Sub SetDefaults()
         _haveRACENM = False
         _NamesOfRaces = Nothing
         _RecCount = 0
      End Sub
      ''' <summary>
      ''' Splits the reply into 12-character entries: a 3-character code, an 8-character name at
      ''' positions 4 to 11, and position 12 unread. A 60-character reply holds five entries, and
      ''' entries with a blank code are skipped.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         If String.IsNullOrEmpty(theString) Then Return
         If theString.Trim = "" Then Return

         Dim ary() As String = SplitStringIntoFixedSizeStringArray(theString, 12)
         If ary Is Nothing Then Return
         For Each Element As String In ary
            If String.IsNullOrEmpty(Element) Then Continue For

            If Trim(Element).Length = 0 OrElse Mid(Element, 1, 3).Trim = "" Then
               Continue For
            Else
               ReDim Preserve _NamesOfRaces(_RecCount)
               _NamesOfRaces(_RecCount).Code = Mid(Element, 1, 3)
               _NamesOfRaces(_RecCount).Name = Mid(Element, 4, 8)
               _haveRACENM = True
               _RecCount += 1
            End If
         Next
      End Sub
      Public ReadOnly Property HaveRACENMUsersec As Boolean
         Get
            Return _haveRACENM
         End Get
      End Property
      ''' <summary>
      ''' Compares trimmed codes and returns the name of the first match, untrimmed. An unknown
      ''' code, or no loaded names, gives an empty string.
      ''' </summary>
      Public Function RaceName(ByVal theCode As String) As String
         Dim theReturn As String = ""
         If String.IsNullOrEmpty(theCode) Then Return theReturn
         If Trim(theCode).Length = 0 Then Return theReturn
         If _haveRACENM = False Then Return theReturn
         If _NamesOfRaces Is Nothing Then Return theReturn
         For I As Integer = 0 To UBound(_NamesOfRaces)
            If _NamesOfRaces(I).Code.Trim = theCode.Trim Then
               theReturn = _NamesOfRaces(I).Name
               Exit For
            End If
         Next
         Return theReturn
      End Function
      Public Structure RaceNames
         Public Code As String
         Public Name As String
      End Structure
   End Structure


   ''' RACEXX
   Friend Structure USERSEC_RACE
      Private _RaceCodes() As RaceCodes
      Private _RecCount As Integer
      ''' <summary>
      ''' The same key walk as the race-name reader, overwriting characters 5 and 6 to form RACE01
      ''' to RACE99.
      ''' </summary>
      Public Sub Initialize()
         SetDefaults()
         Dim race_KEY As String = "RACEXX"
         Dim race_REPLY As String
         For PC As Integer = 1 To 99
            Mid$(race_KEY, 5, 2) = PC.ToString.PadLeft(2, "0"c)
            race_REPLY = TELTANORSystem.TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(race_KEY, 1, 70).PadRight(60, " "c)
            If race_REPLY.Trim = "" Then Exit For
            FromString(race_REPLY)
         Next
      End Sub
      Private Sub SetDefaults()
         _RaceCodes = Nothing
         _RecCount = 0
      End Sub
      ''' <summary>
      ''' Splits the reply into 8-character entries, each holding an inclusive range: begin at
      ''' positions 1 to 3 and end at 5 to 7, so "201-208 " means 201 to 208. Entries that are not
      ''' integers, or whose begin is greater than their end, are skipped.
      ''' </summary>
      Public Sub FromString(ByVal theString As String)
         If String.IsNullOrEmpty(theString) Then Return
         If theString.Trim = "" Then Return

         Dim ary() As String = SplitStringIntoFixedSizeStringArray(theString, 8)
         If ary Is Nothing Then Return
         Dim BegRace As Integer
         Dim EndRace As Integer
         For Each element As String In ary
            If String.IsNullOrEmpty(element) Then Continue For
            If Trim(element).Length = 0 Then
               Continue For
            Else
               BegRace = 0
               EndRace = 0
               Try
                  BegRace = CInt(Mid(element, 1, 3))
                  EndRace = CInt(Mid(element, 5, 3))
               Catch ex As Exception
                  Continue For
               End Try

               'Valid race code may change as long as it is integer and we have a valid range
               If BegRace > EndRace Then Continue For
               If Mid(element, 1, 3).Trim = "" Then
                  Continue For
               Else
                  ReDim Preserve _RaceCodes(_RecCount)
                  _RaceCodes(_RecCount).BegCode = BegRace
                  _RaceCodes(_RecCount).EndCode = EndRace
                  _RecCount += 1
               End If
            End If
         Next
      End Sub
      ''' <summary>
      ''' Datafill for enumerated race codes
      ''' </summary>
      ''' <returns></returns>
      ''' <remarks>The valid race codes should be the enumerated race codes as specified in Form E688
      ''' and these are specified in the table.  A particular district can choose to collapse
      ''' the values to only those race codes that are necessary for that district.</remarks>
      Public Function ValidRaceCodes() As String()
         ' With no range loaded, the fixed 18-code list below is returned. Otherwise each range is
         ' expanded into 3-digit zero-padded codes and duplicates from overlapping ranges are
         ' dropped, so ranges 201 to 203 and 202 to 205 give 201 through 205 once each.
         Dim theReturn() As String = Nothing
         If _RaceCodes Is Nothing Then
            ReDim theReturn(17)
            theReturn(0) = "100"
            theReturn(1) = "201"
            theReturn(2) = "202"
            theReturn(3) = "203"
            theReturn(4) = "204"
            theReturn(5) = "205"
            theReturn(6) = "206"
            theReturn(7) = "207"
            theReturn(8) = "208"
            theReturn(9) = "299"
            theReturn(10) = "301"
            theReturn(11) = "302"
            theReturn(12) = "303"
            theReturn(13) = "304"
            theReturn(14) = "399"
            theReturn(15) = "400"
            theReturn(16) = "600"
            theReturn(17) = "700"
         Else
            Try
               Dim rc As Integer = 0
               'Now Cycle through the begin and end race codes loading them into valid race array
               For I As Integer = 0 To UBound(_RaceCodes)
                  For J As Integer = _RaceCodes(I).BegCode To _RaceCodes(I).EndCode
                     Dim alreadyAdded As Boolean = False
                     If Not theReturn Is Nothing Then
                        For K As Integer = 0 To UBound(theReturn)
                           If J.ToString.PadLeft(3, "0"c) = theReturn(K) Then
                              alreadyAdded = True
                              Exit For
                           End If
                        Next
                     End If
                     If Not alreadyAdded Then
                        ReDim Preserve theReturn(rc)
                        theReturn(rc) = J.ToString.PadLeft(3, "0"c)
                        rc += 1
                     End If
                  Next
               Next
               ' Codes are zero-padded to three digits, so sorting them as strings gives numeric
               ' order for 0 to 999.
               Array.Sort(theReturn)
            Catch ex As Exception
            End Try
         End If
         Return theReturn
      End Function
      Public Structure RaceCodes
         Public BegCode As Integer
         Public EndCode As Integer
      End Structure
   End Structure
End Class
